#!/bin/bash
# Starts the host stand-in's command line (acad.exe) with the plug-in loaded, in the working folder
# run/, whose C: folder holds a fresh copy of data/. Standard input is the command line.
# Usage: bash stubs/start.sh [DRAWING.dwg]   (a drawing in the stand-in's plain form, opened at start)
set -euo pipefail
cd "$(dirname "$0")/.."
mkdir -p stubs/winpath/bin
gcc -shared -fPIC -O2 -o stubs/winpath/bin/winpath.so stubs/winpath/winpath.c -ldl
dotnet build src/draleLia.vbproj -nologo -v q >&2
dotnet build stubs/Excel/Excel.vbproj -nologo -v q >&2
rm -rf run && mkdir run && cp -r data/C: run/
bin="$PWD/src/bin/Debug/net48"
drawing=()
[ $# -gt 0 ] && drawing=("$(realpath "$1")")
# CreateObject finds a ProgId among the programs beside acad.exe, as if registered on the machine.
cp stubs/Excel/bin/Debug/net48/Excel.dll "$bin/"
cd run
LD_PRELOAD="$PWD/../stubs/winpath/bin/winpath.so" MONO_IOMAP=all PATH="$PWD/../stubs/notepad:$PATH" \
  exec xvfb-run -a mono "$bin/acad.exe" "$bin/draleLia.dll" "${drawing[@]}"
