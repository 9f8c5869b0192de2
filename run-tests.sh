#!/usr/bin/env bash
# Builds the plug-in, the stand-ins and the tests, then runs the tests under mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build GsLpPh20Plugin.slnx -v q -clp:NoSummary
export MONO_IOMAP=all
log=$(mktemp)
status=0
xvfb-run -a mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" tests/bin/Debug/net48/Tests.dll -noshadow | tee "$log" || status=$?
# The runner's totals as one plain closing line: "N passed, N failed, N skipped".
awk '/Tests  Total:/ { gsub(",", ""); printf "%d passed, %d failed, %d skipped\n", $3 - $5 - $7 - $9, $5 + $7, $9 }' "$log"
rm -f "$log"
exit $status
