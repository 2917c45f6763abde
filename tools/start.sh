#!/bin/bash
# Starts H1401QF: the private database first (when it is not running), then the built program.
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
"$ROOT/tools/db.sh" start
EXE=$ROOT/src/bin/Debug/net48/H1401QF.exe
[ -f "$EXE" ] || dotnet build "$ROOT/src/H1401QF.vbproj" -v q
cd "$(dirname "$EXE")"
MONO_IOMAP=all LANG=C.UTF-8 exec mono "$EXE"
