#!/bin/bash
# Builds the program, its stand-ins and the tests, starts Xvfb and the API stand-in, and runs the
# tests under Mono with a fresh home (so a fresh config folder). Exit code 0 when all pass.
set -e
cd "$(dirname "$0")/.."
RUNNER=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
dotnet build tests/RalveRel.Tests.vbproj -nologo -v q
dotnet build stubs/ApiServer/ApiServer.vbproj -nologo -v q
WORK=$(mktemp -d)
D=$((100 + $$ % 800))
Xvfb :$D -screen 0 1400x900x24 >/dev/null 2>&1 & XPID=$!
P=$((18700 + $$ % 200))
# The newest version of product 105 is the program's own (G.Com_Version), so the start's update check finds none.
mono stubs/ApiServer/bin/Debug/net48/ApiServer.exe $P "$WORK/api" --latest 105=12.0.013 >/dev/null 2>&1 & APID=$!
trap 'kill $XPID $APID 2>/dev/null' EXIT
while [ ! -e /tmp/.X11-unix/X$D ]; do sleep 0.2; done
sleep 1
export DISPLAY=:$D MONO_IOMAP=all HOME="$WORK/home" NR12_API=http://127.0.0.1:$P/
export NR12_HOME="$PWD/src/bin/Debug/net48"
mkdir -p "$HOME"
# Mono may fail while finalizing forms at shutdown, after the results are written, so the
# verdict is read from the results file.
mono "$RUNNER" tests/bin/Debug/net48/RalveRel.Tests.dll -parallel none -noappdomain -xml "$WORK/results.xml" "$@" || true
A=$(grep -o '<assembly [^>]*>' "$WORK/results.xml")
n() { echo "$A" | grep -o " $1=\"[0-9]*\"" | grep -o '[0-9]*'; }
echo "$(n passed) passed, $(( $(n failed) + $(n errors) )) failed"
[ "$(n failed)" = 0 ] && [ "$(n errors)" = 0 ] && [ "$(n total)" != 0 ]
