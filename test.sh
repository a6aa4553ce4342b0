#!/usr/bin/env bash
# Builds the program and its tests, prepares the test database (sytavan_test) and runs the
# xunit tests under Mono and Xvfb. Ends with a line "N passed, F failed".
set -o pipefail
cd "$(dirname "$0")"
dotnet build tests/SytaVan.Tests.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
./dbsetup.sh sytavan_test || exit 1
pkgs=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
export MONO_IOMAP=all
out=$(mktemp)
xvfb-run -a mono "$pkgs/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
  tests/bin/Debug/net48/SytaVan.Tests.dll -parallel none -noshadow "$@" 2>&1 | tee "$out"
rc=${PIPESTATUS[0]}
read -r total errors failed skipped < <(sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' "$out" | tail -1)
[ -n "$total" ] && echo "$((total - errors - failed - skipped)) passed, $((failed + errors)) failed"
rm -f "$out"
exit $rc
