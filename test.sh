#!/usr/bin/env bash
# Builds the program and its tests, starts what the tests need and runs them under Mono.
# Prints one closing line "N passed, N failed"; exits non-zero when a test fails.
set -uo pipefail
cd "$(dirname "$0")"
source stubs/env.sh
dotnet build tests/TenderManClient.Tests.vbproj -nologo -v q || exit 1
cd tests/bin/Debug/net48
log=/tmp/tenderman-tests.log
# Mono's native side (X11, libgdiplus) now and then dies outright while the program's wait window
# runs on its own thread; a run that ends without a summary is run once more.
for try in 1 2; do
  mono xunit.console.exe TenderManClient.Tests.dll -parallel none -noshadow -noappdomain | tee "$log"
  grep -aq "Total:" "$log" && break
  echo "The test run ended without a summary (Mono crashed); running it again."
done
summary=$(grep -a "Total:" "$log" | tail -1)
num() { echo "$summary" | sed -nE "s/.*$1: ([0-9]+).*/\1/p"; }
total=$(num Total); [ -n "$total" ] || { echo "0 passed, 1 failed"; exit 1; }
failed=$(( $(num Failed) + $(num Errors) )); skipped=$(num Skipped)
echo "$(( total - failed - skipped )) passed, $failed failed"
[ "$failed" -eq 0 ]
