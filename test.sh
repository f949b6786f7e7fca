#!/usr/bin/env bash
# Builds the program and its tests, starts what the tests need and runs them under Mono.
# Prints one closing line "N passed, N failed"; exits non-zero when a test fails.
set -uo pipefail
cd "$(dirname "$0")"
source stubs/env.sh
dotnet build tests/TenderManClient.Tests.vbproj -nologo -v q || exit 1
cd tests/bin/Debug/net48
mono xunit.console.exe TenderManClient.Tests.dll -parallel none -noshadow -noappdomain | tee /tmp/tenderman-tests.log
summary=$(grep -a "Total:" /tmp/tenderman-tests.log | tail -1)
num() { echo "$summary" | sed -nE "s/.*$1: ([0-9]+).*/\1/p"; }
total=$(num Total); failed=$(( $(num Failed) + $(num Errors) )); skipped=$(num Skipped)
[ -n "$total" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$(( total - failed - skipped )) passed, $failed failed"
[ "$failed" -eq 0 ]
