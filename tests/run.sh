#!/bin/bash
# Builds and runs the tests against the stand-ins (MariaDB with the sample data, the CUPS queue, a display).
cd "$(dirname "$0")/.."
stubs/db.sh && stubs/cups.sh || exit 1
dotnet build tests/OT0310.Tests.vbproj -v q -nologo || exit 1
[ -n "$DISPLAY" ] || { Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 & export DISPLAY=:98; sleep 2; }
out=tests/bin/Debug/net48
LANG=ja_JP.SJIS LC_ALL=ja_JP.SJIS MONO_IOMAP=all mono $out/xunit.console.exe $out/OT0310.Tests.dll \
  -parallel none -noshadow -noappdomain "$@" | tee /tmp/ot0310-tests.log
sum=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' /tmp/ot0310-tests.log | tail -1)
read t e f s <<<"$(echo "$sum" | grep -o '[0-9]*' | tr '\n' ' ')"
echo "$((${t:-0} - ${f:-0} - ${s:-0})) passed, $((${f:-0} + ${e:-0})) failed"
[ -n "$sum" ] && [ "${f:-1}" = 0 ] && [ "${e:-1}" = 0 ]
