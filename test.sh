#!/bin/bash
# Builds the messenger, its setup program, the stand-ins and the tests, then runs the tests under
# Mono on an X display (a private Xvfb when DISPLAY is not set), with a fresh HOME so the client
# starts from a first start. Ends with a line "N passed, N failed".
set -u
cd "$(dirname "$0")"
dotnet build 002_part/src/App.vbproj -nologo -v q || exit 1
dotnet build tests/Tests.vbproj -nologo -v q || exit 1

if [ -z "${DISPLAY:-}" ]; then
    DISPLAYFILE=$(mktemp)
    exec 5> >(read -r N; echo "$N" > "$DISPLAYFILE")
    Xvfb -displayfd 5 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    XVFB=$!
    trap 'kill $XVFB' EXIT
    for i in $(seq 50); do [ -s "$DISPLAYFILE" ] && break; sleep 0.2; done
    export DISPLAY=:$(cat "$DISPLAYFILE")
fi

RUNHOME=$(mktemp -d)
RUNNER=$(find ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48 -name xunit.console.exe)
HOME=$RUNHOME TMPDIR=$RUNHOME MONO_IOMAP=all mono "$RUNNER" tests/bin/Debug/net48/Tests.dll -noappdomain -parallel none -xml "$RUNHOME/result.xml"
STATUS=$?

python3 - "$RUNHOME/result.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find('assembly')
    print(f"{a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed")
except Exception:
    print("0 passed, 1 failed")
PY
exit $STATUS
