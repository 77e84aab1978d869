#!/bin/bash
# Builds the host stand-in, the plug-in and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
mkdir -p stubs/winpath/bin
gcc -shared -fPIC -O2 -o stubs/winpath/bin/winpath.so stubs/winpath/winpath.c -ldl
dotnet build tests/Tests.vbproj -nologo -v q
export LD_PRELOAD="$PWD/stubs/winpath/bin/winpath.so" MONO_IOMAP=all PATH="$PWD/stubs/notepad:$PATH"
log=$(mktemp)
xvfb-run -a dotnet test tests/Tests.vbproj --no-build -nologo 2>&1 | tee "$log"
status=${PIPESTATUS[0]}
passed=$(grep -oP 'Passed:\s*\K[0-9]+' "$log" | tail -1 || echo 0)
failed=$(grep -oP 'Failed:\s*\K[0-9]+' "$log" | tail -1 || echo 0)
echo "${passed:-0} passed, ${failed:-0} failed"
exit "$status"
