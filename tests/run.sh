#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display.
set -eo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/MemoMail.Tests.vbproj -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
status=0
# The runner gets a process group of its own, so that a browser which the Help test opened through
# xdg-open, and the helpers it starts, end with the run instead of outliving it.
MONO_IOMAP=all setsid xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Debug/net48/MemoMail.Tests.dll -parallel none >"$log" 2>&1 &
group=$!
wait $group || status=$?
kill -- -$group 2>/dev/null || true
cat "$log"
totals=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -1 | tr -dc '0-9 ')
read -r total errors failed skipped <<< "$totals"
echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed"
exit $status
