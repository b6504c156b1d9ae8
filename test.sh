#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, and runs every test with Mono under Xvfb.
# The tests start the SQL Server stand-in themselves (a free port, a fresh data folder under
# /tmp/trace-pc-test-*), which is stopped and removed here afterwards.
set -euo pipefail
cd "$(dirname "$0")"
# Japanese Windows' UI font mapped to IPA Gothic, so the forms keep their designed size (fonts.conf).
export FONTCONFIG_FILE="$PWD/fonts.conf"
dotnet build stubs/SqlServer -nologo -v q
export MONO_IOMAP=all
# CUPS with its PDF printer for the print test (see README).
service cups status >/dev/null 2>&1 || service cups start >/dev/null
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
  lpoptions -d PDF >/dev/null
fi
cleanup() {
  pkill -f "SqlServerStandIn.dll [0-9]+ /tmp/trace-pc-test-" || true
  rm -rf /tmp/trace-pc-test-*
  if [ -n "${xvfb:-}" ]; then kill "$xvfb"; fi
}
trap cleanup EXIT
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb=$!
  export DISPLAY=:97
  sleep 1
fi
dotnet test tests -nologo
