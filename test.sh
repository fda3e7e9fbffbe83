#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, and runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a "$0" "$@"
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -Wall -o stubs/bin/libpreload.so stubs/preload.c -ldl
LD_PRELOAD=$PWD/stubs/bin/libpreload.so LANG=it_IT.UTF-8 DOTNET_CLI_UI_LANGUAGE=en dotnet test tests/RalvaFen.Tests --blame-hang-timeout 5m --blame-hang-dump-type none
