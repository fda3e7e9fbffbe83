#!/usr/bin/env bash
# Builds and starts the program in the current display (under Xvfb when there is none).
set -euo pipefail
cd "$(dirname "$0")"
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a "$0" "$@"
dotnet build src -nologo -v q
cd src/bin/Debug/net48
LANG=it_IT.UTF-8 exec mono RalvaFen.exe
