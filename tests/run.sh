#!/bin/bash
# Builds everything and runs all tests under Mono (inside xvfb-run where there is no display),
# then prints the runner's summaries and a last line "N passed, N failed".
cd "$(dirname "$0")/.." || exit 1
export MONO_IOMAP=all
dotnet build QUAREVIA.sln -nologo -v q -clp:ErrorsOnly || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
x=""
[ -z "${DISPLAY:-}" ] && x="xvfb-run -a -n $((100 + $$ % 800))"
passed=0 failed=0 status=0
for dll in tests/VbTests/bin/Debug/VbTests.dll tests/CsTests/bin/Debug/CsTests.dll; do
  out=$(cd "$(dirname "$dll")" && timeout 1800 $x mono "$runner" "$(basename "$dll")" -parallel none -noshadow 2>&1)
  code=$?
  echo "$out"
  line=$(echo "$out" | grep -E "Total: [0-9]+" | tail -1)
  if [ -z "$line" ]; then failed=$((failed + 1)); status=1; continue; fi
  count() { echo "$line" | grep -oE "$1: [0-9]+" | grep -oE "[0-9]+" || echo 0; }
  total=$(count Total) errors=$(count Errors) fails=$(count Failed) skipped=$(count Skipped)
  passed=$((passed + total - errors - fails - skipped))
  failed=$((failed + errors + fails))
  [ "$code" -ne 0 ] && status=1
done
[ "$failed" -ne 0 ] && status=1
echo "$passed passed, $failed failed"
exit $status
