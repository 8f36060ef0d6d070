#!/usr/bin/env bash
# Installs what is missing, builds both programs and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
SUDO=""; [ "$(id -u)" -ne 0 ] && SUDO=sudo
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v xauth >/dev/null || ! command -v gcc >/dev/null || ! ldconfig -p | grep -q libcups.so.2; then
  $SUDO apt-get update && $SUDO apt-get install -y mono-complete xvfb xauth gcc libcups2
fi
rm -rf tests/NORMETO.Tests/bin/home
dotnet build 001_NORMETO/src/NORMETO.vbproj
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/NORMETO.Tests
