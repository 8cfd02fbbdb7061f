#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Xvfb with Mono.
# The last line reads "N passed, N failed"; the exit status is non-zero when a test fails.
set -eo pipefail
cd "$(dirname "$0")/.."
bash stubs/filemaker/setup.sh
dotnet build tests/ZALVEREX.Tests.vbproj -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/ZALVEREX.Tests.dll -parallel none -noshadow | tee "$log" || true
totals=$(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*" "$log" | tail -1 | tr -dc '0-9,')
IFS=, read -r total errors failed skipped <<< "$totals"
echo "$(( ${total:-0} - ${errors:-0} - ${failed:-0} - ${skipped:-0} )) passed, $(( ${errors:-1} + ${failed:-0} )) failed"
[ -n "$totals" ] && [ "$errors" = 0 ] && [ "$failed" = 0 ]
