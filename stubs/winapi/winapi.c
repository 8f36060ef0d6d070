/* Stand-in for the Windows DLL functions that NORMETO declares (wininet, user32, gdi32, shell32),
   answered from this machine; mapped in by dllmap entries in normeto.exe.config. */
#include <iconv.h>
#include <ifaddrs.h>
#include <net/if.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

/* wininet: connected (LAN) when a non-loopback interface is up, running and has an address. */
int InternetGetConnectedState(int *flags, int reserved)
{
    struct ifaddrs *all, *i;
    int on = 0;
    if (getifaddrs(&all) != 0) return 0;
    for (i = all; i; i = i->ifa_next)
        if (i->ifa_addr && (i->ifa_flags & IFF_UP) && (i->ifa_flags & IFF_RUNNING) && !(i->ifa_flags & IFF_LOOPBACK)) on = 1;
    freeifaddrs(all);
    if (flags) *flags = on ? 0x02 : 0x20; /* INTERNET_CONNECTION_LAN : INTERNET_CONNECTION_OFFLINE */
    return on;
}

/* user32: LVM_SETICONSPACING keeps the spacing and answers the one before, as Windows does. */
int SendMessage(void *hwnd, int msg, int wParam, int lParam)
{
    static int spacing;
    int before = spacing;
    if (msg != 0x1000 + 53) return 0;
    spacing = lParam;
    return before;
}

/* gdi32: the page of the default CUPS printer (else the first, as Mono takes), from its PPD. */
typedef struct { int marked; char name[41]; float width, length, left, bottom, right, top; } ppd_size_t;
typedef struct { char name[41], spec[41], text[81]; char *value; } ppd_attr_t;
typedef struct { char *name, *instance; int is_default, num_options; void *options; } cups_dest_t;
int cupsGetDests(cups_dest_t **dests);
void cupsFreeDests(int num_dests, cups_dest_t *dests);
const char *cupsGetPPD(const char *name);
void *ppdOpenFile(const char *file);
void ppdMarkDefaults(void *ppd);
ppd_size_t *ppdPageSize(void *ppd, const char *name);
ppd_attr_t *ppdFindAttr(void *ppd, const char *name, const char *spec);
void ppdClose(void *ppd);

int GetDeviceCaps(void *hdc, int index)
{
    cups_dest_t *dests, *dest = NULL;
    int i, n = cupsGetDests(&dests), dpi, answer = 0;
    const char *file;
    void *ppd;
    ppd_size_t *size;
    ppd_attr_t *res;
    for (i = 0; i < n; i++) if (!dest || dests[i].is_default) dest = &dests[i];
    file = dest ? cupsGetPPD(dest->name) : NULL;
    ppd = file ? ppdOpenFile(file) : NULL;
    cupsFreeDests(n, dests);
    if (file) unlink(file);
    if (!ppd) return 0;
    ppdMarkDefaults(ppd);
    size = ppdPageSize(ppd, NULL);
    res = ppdFindAttr(ppd, "DefaultResolution", NULL);
    dpi = res && res->value ? atoi(res->value) : 0;
    if (size && dpi > 0) switch (index) {
        case 4: answer = (int)(size->width * 25.4f / 72 + 0.5f); break;   /* HORZSIZE, mm */
        case 6: answer = (int)(size->length * 25.4f / 72 + 0.5f); break;  /* VERTSIZE, mm */
        case 88: answer = dpi; break;                                     /* LOGPIXELSX */
        case 112: answer = (int)(size->left * dpi / 72); break;           /* PHYSICALOFFSETX, dots */
        case 90: answer = dpi; break;                                     /* LOGPIXELSY */
        case 113: answer = (int)((size->length - size->top) * dpi / 72); break; /* PHYSICALOFFSETY, dots */
    }
    ppdClose(ppd);
    return answer;
}

/* shell32: FO_COPY of the double-NUL-terminated UTF-16 list pFrom into pTo (one folder, or a new
   name for one file), by cp -R; backslashes in the program's paths become slashes. */
typedef struct {
    void *hwnd; unsigned wFunc; unsigned short *pFrom, *pTo; unsigned short fFlags;
    int fAnyOperationsAborted; void *hNameMappings; unsigned short *lpszProgressTitle;
} SHFILEOPSTRUCTW;

static char *unixpath(unsigned short *s, size_t n)
{
    size_t inleft = n * 2, outleft = n * 3 + 1;
    char *in = (char *)s, *out = calloc(outleft, 1), *o = out;
    iconv_t cd = iconv_open("UTF-8", "UTF-16LE");
    iconv(cd, &in, &inleft, &o, &outleft);
    iconv_close(cd);
    for (o = out; *o; o++) if (*o == '\\') *o = '/';
    return out;
}

int SHFileOperationW(SHFILEOPSTRUCTW *op)
{
    char *argv[256] = { "cp", "-R", "--" };
    unsigned short *s;
    size_t len;
    int n = 3, status = 1;
    pid_t pid;
    if (op->wFunc != 2 || !op->pFrom || !op->pTo) return 1;
    for (s = op->pFrom; *s && n < 254; s += len + 1) {
        for (len = 0; s[len]; len++);
        argv[n++] = unixpath(s, len);
    }
    if (n == 3) return 1;
    for (len = 0; op->pTo[len]; len++);
    argv[n++] = unixpath(op->pTo, len);
    pid = fork();
    if (pid == 0) { execvp("cp", argv); _exit(127); }
    if (pid > 0) waitpid(pid, &status, 0);
    while (n > 3) free(argv[--n]);
    op->fAnyOperationsAborted = 0;
    return pid > 0 && WIFEXITED(status) ? WEXITSTATUS(status) : 1;
}
