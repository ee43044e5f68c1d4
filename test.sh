#!/usr/bin/env bash
# Builds both parts, the master clock stand-in and the tests, then runs all tests under Xvfb.
# The job tests start the stand-in themselves on pseudo-terminals linked as /dev/ttyUSB0 and
# /dev/ttyUSB1 (root may write /dev); the modem-line library is preloaded for Mono's SerialPort.
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p stubs/bin
gcc -shared -fPIC -o stubs/bin/modemlines.so stubs/modemlines.c -ldl
dotnet build tests
# The tests write the program's registry key; a HOME of their own keeps the user's settings.
xvfb-run -a env HOME="$(mktemp -d)" LD_PRELOAD="$PWD/stubs/bin/modemlines.so" dotnet test tests --no-build
