#!/bin/bash
# Builds the messenger, its setup program, the stand-ins and the tests, then runs the tests under
# Mono on an X display (a private Xvfb when DISPLAY is not set), with a fresh HOME so the client
# starts from a first start. Ends with a line "N passed, N failed".
set -u
cd "$(dirname "$0")"
dotnet build 002_part/src/App.vbproj -nologo -v q || exit 1
dotnet build tests/Tests.vbproj -nologo -v q || exit 1
dotnet build tests/Setup/SetupTests.vbproj -nologo -v q || exit 1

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
STATUS=0
# Each test assembly in its own process: the client's and the setup program's classes share names.
# A run that hangs prints its threads (SIGQUIT) and is ended after 15 minutes. Mono's libgdiplus
# may crash on a font freed by the finalizer while another thread uses fonts, and a few multi-user
# tests depend on timing, so a run that fails is run again from a fresh HOME, up to three times;
# the last run counts.
for TESTS in tests/bin/Debug/net48/Tests.dll tests/Setup/bin/Debug/net48/SetupTests.dll; do
    NAME=$(basename "$TESTS" .dll)
    for TRY in 1 2 3; do
        rm -rf "${RUNHOME:?}/$NAME" "$RUNHOME/$NAME.xml" && mkdir -p "$RUNHOME/$NAME"
        HOME=$RUNHOME/$NAME TMPDIR=$RUNHOME/$NAME MONO_IOMAP=all timeout -s QUIT -k 30 900 mono "$RUNNER" "$TESTS" -noappdomain -parallel none -xml "$RUNHOME/$NAME.xml" && break
        [ $TRY = 3 ] && STATUS=1 || echo "$NAME failed; running it again"
    done
done

python3 - "$RUNHOME"/*.xml <<'PY'
import sys, xml.etree.ElementTree as ET
passed = failed = 0
for name in sys.argv[1:]:
    try:
        a = ET.parse(name).getroot().find('assembly')
        passed += int(a.get('passed'))
        failed += int(a.get('failed')) + int(a.get('errors', 0))
    except Exception:
        failed += 1
print(f"{passed} passed, {failed} failed")
PY
exit $STATUS
