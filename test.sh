#!/usr/bin/env bash
# Installs what is missing, builds both programs and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
SUDO=""; [ "$(id -u)" -ne 0 ] && SUDO=sudo
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v gcc >/dev/null ||
   ! command -v lpadmin >/dev/null || ! command -v pdftotext >/dev/null || ! command -v locale-gen >/dev/null ||
   ! command -v openssl >/dev/null || ! command -v python3 >/dev/null; then
  $SUDO apt-get update
  $SUDO apt-get install -y mono-complete xvfb xauth gcc libcups2 cups printer-driver-cups-pdf poppler-utils locales openssl python3
fi
# German formats for the calendar and date code; the stand-in printer "PDF" writes its pages as PDF files.
if ! locale -a | grep -qi '^de_DE.utf8$'; then
  $SUDO sed -i 's/^# *de_DE.UTF-8 UTF-8/de_DE.UTF-8 UTF-8/' /etc/locale.gen && $SUDO locale-gen
fi
$SUDO sed -i 's#^Out .*#Out /var/spool/cups-pdf/out#' /etc/cups/cups-pdf.conf
pgrep -x cupsd >/dev/null || $SUDO cupsd
lpstat -p PDF >/dev/null 2>&1 || $SUDO lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
$SUDO lpoptions -d PDF >/dev/null
rm -rf tests/NORMETO.Tests/bin/home
dotnet build ADRLRE/src/ADRLRE.vbproj
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/NORMETO.Tests
