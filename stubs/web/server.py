#!/usr/bin/env python3
"""Stand-in for the web hosts the program downloads from (update check, start file, setup), run
as an HTTP proxy on 127.0.0.1: each request for http(s)://HOST/PATH is answered from
FOLDER/HOST/PATH (404 when missing); nothing is passed on to any other machine. HTTPS comes as
CONNECT and is answered with a certificate made at start for the host folders in FOLDER
(FOLDER/cert.pem). Prints the port; logs "HOST PATH STATUS" lines to FOLDER/requests.log; ends
when its standard input, if a pipe, closes. Use: server.py FOLDER, then point the program's proxy
(http_proxy) at 127.0.0.1:PORT and let it trust cert.pem."""
import http.server, os, socketserver, ssl, stat, subprocess, sys, threading, urllib.parse

root = os.path.abspath(sys.argv[1])
hosts = sorted(h for h in os.listdir(root) if os.path.isdir(os.path.join(root, h)))
cert, key = os.path.join(root, "cert.pem"), os.path.join(root, "key.pem")
subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "2", "-subj", "/CN=" + hosts[0],
                "-addext", "subjectAltName=" + ",".join("DNS:" + h for h in hosts), "-keyout", key, "-out", cert],
               check=True, capture_output=True)
tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
tls.load_cert_chain(cert, key)


class Handler(http.server.BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def do_CONNECT(self):
        self.send_response(200)
        self.end_headers()
        self.connection = tls.wrap_socket(self.connection, server_side=True)
        self.rfile = self.connection.makefile("rb")
        self.wfile = socketserver._SocketWriter(self.connection)
        self.close_connection = False
        while not self.close_connection:
            self.handle_one_request()

    def do_GET(self):
        host = self.headers.get("Host", "").split(":")[0]
        path = urllib.parse.unquote(urllib.parse.urlsplit(self.path).path).lstrip("/")
        file = os.path.normpath(os.path.join(root, host, path))
        found = file.startswith(os.path.join(root, host) + os.sep) and os.path.isfile(file)
        body = open(file, "rb").read() if found else b""
        self.send_response(200 if found else 404)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        if self.command == "GET":
            self.wfile.write(body)

    do_HEAD = do_GET

    def log_request(self, code="-", size="-"):
        if self.command != "CONNECT":
            with open(os.path.join(root, "requests.log"), "a") as log:
                log.write("%s %s %s\n" % (self.headers.get("Host", "").split(":")[0], self.path, code))

    def log_message(self, *args):
        pass


server = http.server.ThreadingHTTPServer(("127.0.0.1", 0), Handler)
print(server.server_address[1], flush=True)
if stat.S_ISFIFO(os.fstat(0).st_mode):
    threading.Thread(target=lambda: (sys.stdin.read(), os._exit(0)), daemon=True).start()
server.serve_forever()
