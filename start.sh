#!/usr/bin/env bash
# Builds and starts the program, in the current display (under Xvfb when there is none), with
# the hopper stand-in on COM<port>:  ./start.sh [product name] [port]   (Discriminator, 1)
# The product name "none" leaves the port with no hopper on it.
set -euo pipefail
cd "$(dirname "$0")"
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a "$0" "$@"
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -Wall -o stubs/bin/libpreload.so stubs/preload.c -ldl
dotnet build src -nologo -v q
dotnet build stubs/HopperStub -nologo -v q
cd src/bin/Debug/net48
rm -f "COM${2:-1}"
if [ "${1:-}" = none ]; then hopper=PIPE; else
  hopper="EXEC:mono $OLDPWD/stubs/HopperStub/bin/Debug/net48/HopperStub.exe ${1:-Discriminator}"; fi
socat "PTY,link=COM${2:-1},raw,echo=0" "$hopper" &
trap 'kill $!' EXIT
while [ ! -e "COM${2:-1}" ]; do sleep 0.1; done
LD_PRELOAD=$OLDPWD/stubs/bin/libpreload.so LANG=it_IT.UTF-8 mono RalvaFen.exe
