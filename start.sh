#!/bin/bash
# Starts SpiralTest: brings the database up, builds the program and runs it under Mono from its
# own folder (Tools > XML Notepad starts XMLDiff/XmlNotepad.exe there). Without a display it
# starts a virtual one on :99; xdg-open hands Help > Contents to the browser.
set -euo pipefail
cd "$(dirname "$0")"
PKGS="mono-runtime libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libgdiplus xvfb xdg-utils chromium"
if ! dpkg -s $PKGS >/dev/null 2>&1; then
  apt-get update -q >/dev/null && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $PKGS >/dev/null
fi
bash src/Database/db-up.sh
dotnet build src/SpiralTest.vbproj -v q -nologo
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  pgrep -f "Xvfb :99" >/dev/null || (Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &)
  sleep 1
fi
cd src/bin/Debug/net48
# Automation Project Sync reads its templates as "<working folder>\JavaTest.txt"; under Mono that
# is a file of that literal name beside the working folder.
for t in JavaTest.txt JavaTestComponent.txt; do cp "$t" "../net48\\$t"; done
exec mono SpiralTest.exe
