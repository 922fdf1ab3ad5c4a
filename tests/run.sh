#!/usr/bin/env bash
# Builds the utility, the stand-ins and the tests, runs the tests under Mono on a 1024x768 virtual
# X display with the stand-ins, and prints "N passed, N failed" last; fails on a failed test.
set -u
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/stubs/build.sh" || exit 1
dotnet build "$root/tests/DSP840UUtility.Tests/DSP840UUtility.Tests.vbproj" -nologo -v q || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
out=$(mktemp)
cd "$root/tests/DSP840UUtility.Tests/bin/Debug/net48"
# The program's saved settings go to a registry of the run's own.
HOME=$(mktemp -d) LD_PRELOAD=$root/stubs/bin/libptymodem.so LD_LIBRARY_PATH=$root/stubs/bin \
  xvfb-run -a -s "-screen 0 1024x768x24 -noreset" \
  mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" DSP840UUtility.Tests.dll -noappdomain 2>&1 | tee "$out"
summary=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$out" | tail -n 1)
if [ -z "$summary" ]; then
  echo "0 passed, 1 failed"
  exit 1
fi
set -- $(echo "$summary" | tr -dc '0-9 ')
echo "$(($1 - $2 - $3 - $4)) passed, $(($2 + $3)) failed"
[ $(($2 + $3)) -eq 0 ]
