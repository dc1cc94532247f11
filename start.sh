#!/usr/bin/env bash
# Starts the program as a user would: builds it if needed, runs the stand-in web services on 127.0.0.1
# in the background, then opens the main window (under xvfb-run -a where there is no display).
set -euo pipefail
cd "$(dirname "$0")"
# The fonts the forms name (Tahoma, Microsoft Sans Serif), from Debian's fonts-wine; see fonts.conf.
export FONTCONFIG_FILE="$PWD/fonts.conf"
bin=008_CYVETOSQLAuditorWindowsUI/src/bin/Debug
[ -f "$bin/CYVETO.SQLAuditor.WindowsUI.exe" ] || dotnet build BackEnd.slnx
mono stubs/WebServices/bin/Debug/WebServices.exe 8741 "$PWD/WebServicesStore.xml" &
server=$!
trap 'kill $server 2>/dev/null' EXIT
cd "$bin"
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all mono CYVETO.SQLAuditor.WindowsUI.exe
else
  MONO_IOMAP=all xvfb-run -a mono CYVETO.SQLAuditor.WindowsUI.exe
fi
