#!/bin/bash
# Starts H0322WS (仕入伝票入力): PostgreSQL and the database from db/, a build if needed, then the
# program under Mono on the current DISPLAY.
set -e
cd "$(dirname "$0")"
db/load.sh h0322ws
EXE=src/bin/Debug/net48/H0322WS.exe
if [ ! -f "$EXE" ] || [ -n "$(find src lib stubs -newer "$EXE" -type f \( -name '*.vb' -o -name '*.vbproj' -o -name '*.resx' -o -name '*.xml' \) -not -path '*/obj/*' -not -path '*/bin/*' | head -1)" ]; then
  dotnet build src/H0322WS.vbproj
fi
cd "$(dirname "$EXE")"
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
exec mono H0322WS.exe "$@"
