#!/usr/bin/env bash
# Builds everything and runs the tests under Mono; the last line reads "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build BakBot.slnx -nologo -v q || exit 1
log=$(mktemp)
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# A display of its own for the window tests: Xvfb on a free number, local socket only, no xauth
d=90; while [ -e /tmp/.X11-unix/X$d ] || [ -e /tmp/.X$d-lock ]; do d=$((d+1)); done
Xvfb :$d -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 & xvfb=$!
trap 'kill $xvfb' EXIT
for i in $(seq 100); do [ -e /tmp/.X11-unix/X$d ] && break; sleep 0.1; done
DISPLAY=:$d mono "$runner" bin/BakBot.Tests.dll -parallel none -noshadow | tee "$log"
n() { grep -aoP "$1: \K[0-9]+" "$log" | tail -1; }
total=$(n Total); failed=$(( $(n Failed || echo 1) + $(n Errors || echo 0) )); skipped=$(n Skipped)
echo "$(( ${total:-0} - failed - ${skipped:-0} )) passed, $failed failed"
[ "${total:-0}" -gt 0 ] && [ "$failed" -eq 0 ]
