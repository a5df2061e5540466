#!/bin/bash
# Starts OT0310 with its stand-ins: MariaDB (Oracle mode) with the sample data, the CUPS "SATO"
# queue, the sample layouts in the Label folder, and a display (Xvfb :99 when none is set).
set -e
cd "$(dirname "$0")/.."
stubs/db.sh
stubs/cups.sh
dotnet build src/OT0310.vbproj -v q -nologo
out=src/bin/Debug/net48
mkdir -p $out/Label && cp -n stubs/Label/*.mllay $out/Label/
[ -n "$DISPLAY" ] || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & export DISPLAY=:99; sleep 2; }
LANG=ja_JP.SJIS LC_ALL=ja_JP.SJIS MONO_IOMAP=all exec mono $out/OT0310.exe
