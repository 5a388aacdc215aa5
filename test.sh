#!/bin/bash
# Builds everything and runs the tests (tests/) under Mono against the database h0322ws_test.
# Needs a display: run it as `xvfb-run -a ./test.sh` where there is none.
set -e
cd "$(dirname "$0")"
db/load.sh h0322ws_test
dotnet build H0322WS.sln
cd tests/bin/Debug/net48
export LANG=ja_JP.UTF-8 MONO_IOMAP=all
rc=0; rm -f results.xml
mono xunit.console.exe H0322WS.Tests.dll -parallel none -xml results.xml || rc=$?
n() { grep -o "$1=\"[0-9]*\"" results.xml | head -1 | tr -dc 0-9; }
[ -f results.xml ] && echo "$(n passed) passed, $(n failed) failed, $(n skipped) skipped"
exit $rc
