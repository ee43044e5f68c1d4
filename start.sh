#!/usr/bin/env bash
# Starts the program against the master clock stand-in: builds what is missing, joins the stand-in
# to a pseudo-terminal linked as $PORT (default /dev/ttyUSB0), runs the program under Mono with the
# modem-line library preloaded, on $DISPLAY or else under Xvfb, and stops the stand-in when the
# program ends. Arguments go to the stand-in, e.g.
#   bash start.sh name=Bahnhof firmware=1.2 fault=2026-12-01T07:05:00 faultslaves=7:05
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-/dev/ttyUSB0}
mkdir -p stubs/bin
gcc -shared -fPIC -o stubs/bin/modemlines.so stubs/modemlines.c -ldl
dotnet build -nologo -v q stubs/MasterClock/MasterClock.vbproj
dotnet build -nologo -v q 001_MutterUhrControl/src/MutterUhrControl.vbproj
# socat reads a colon in its address as a separator unless it is escaped.
arguments="$*"
socat PTY,link="$PORT",raw,echo=0 "EXEC:mono $PWD/stubs/MasterClock/bin/Debug/net48/MasterClock.exe ${arguments//:/\\:}" &
standin=$!
trap 'kill $standin' EXIT
while [ ! -e "$PORT" ]; do sleep 0.1; done
program=(env LD_PRELOAD="$PWD/stubs/bin/modemlines.so" mono 001_MutterUhrControl/src/bin/Debug/net48/MutterUhrControl.exe)
if [ -n "${DISPLAY:-}" ]; then "${program[@]}"; else xvfb-run -a "${program[@]}"; fi
