#!/usr/bin/env bash
# Builds VREC and its tests and runs the tests under Mono against the stand-ins.
# The last line is "N passed, N failed"; the exit code is not 0 when a test fails.
set -e
cd "$(dirname "$0")/.."
bash scripts/install.sh
# The tests' own display (:98, no window manager), apart from the start command's.
vrec_display=:98
. scripts/env.sh
dotnet build tests/Tests.vbproj -nologo -v q -clp:ErrorsOnly
cp stubs/DradariaMeny/bin/Debug/net48/DradariaMeny.exe tests/bin/Debug/net48/
out=$(mktemp)
set +e
(cd tests/bin/Debug/net48 && mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe Tests.dll -noshadow) 2>&1 | tee "$out"
set -e
summary=$(grep -E "^ *Tests +Total:" "$out" | tail -1)
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
num() { echo "$summary" | sed -E "s/.*$1: ([0-9]+).*/\1/"; }
total=$(num Total); errors=$(num Errors); failed=$(num Failed); skipped=$(num Skipped)
failed=$((failed + errors))
echo "$((total - failed - skipped)) passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$total" -gt 0 ]
