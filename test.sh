#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, and runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")"
[ -n "${DISPLAY:-}" ] || exec xvfb-run -a "$0" "$@"
export LANG=it_IT.UTF-8 DOTNET_CLI_UI_LANGUAGE=en
dotnet test tests/RalvaFen.Tests
