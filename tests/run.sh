#!/usr/bin/env bash
# Builds everything and runs the tests under Mono; the last line reads "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build BakBot.slnx -nologo -v q || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
xvfb-run -a mono "$runner" bin/BakBot.Tests.dll -parallel none -noshadow | tee /tmp/bakbot-tests.log
total=$(grep -aoP 'Total: \K[0-9]+' /tmp/bakbot-tests.log | tail -1)
failed=$(( $(grep -aoP 'Failed: \K[0-9]+' /tmp/bakbot-tests.log | tail -1) + $(grep -aoP 'Errors: \K[0-9]+' /tmp/bakbot-tests.log | tail -1) ))
skipped=$(grep -aoP 'Skipped: \K[0-9]+' /tmp/bakbot-tests.log | tail -1)
echo "$(( ${total:-0} - ${failed:-0} - ${skipped:-0} )) passed, ${failed:-1} failed"
[ "${total:-0}" -gt 0 ] && [ "${failed:-1}" -eq 0 ]
