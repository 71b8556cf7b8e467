#!/usr/bin/env bash
# Builds both programs and their tests, then runs the tests under Xvfb. CalbeRia's tests need the
# MariaDB server that .ci/mariadb starts (see README.md).
set -uo pipefail
cd "$(dirname "$0")"
dotnet build BSO.slnx || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# A run counts when its runner printed its summary: Mono may still fail the process afterwards,
# while finalizing Windows Forms objects at exit. A run that Mono's finalizers end before its
# summary is run once more.
run() {
  local log; log=$(mktemp)
  "$@" 2>&1 | tee "$log"
  if ! grep -q "=== TEST EXECUTION SUMMARY ===" "$log"; then
    echo "no summary from: $* (run again)"
    "$@" 2>&1 | tee "$log"
    grep -q "=== TEST EXECUTION SUMMARY ===" "$log" || { echo "no summary from: $*"; bad=1; }
  fi
  cat "$log" >> "$all"
}
all=$(mktemp); bad=0
run env MONO_IOMAP=all xvfb-run -a mono "$runner" 002_InstaladorBSOF/tests/bin/Debug/net48/InstaladorBSOF.Tests.dll -noappdomain
run xvfb-run -a mono "$runner" 001_CalbeRia/tests/bin/Debug/net48/CalbeRia.Tests.exe -noappdomain
total=$(grep -o 'Total: [0-9]*' "$all" | awk '{s+=$2} END {print s+0}')
failed=$(grep -o 'Errors: [0-9]*, Failed: [0-9]*' "$all" | awk '{gsub(",","");s+=$2+$4} END {print s+0}')
echo "$((total-failed)) passed, $failed failed"
[ "$bad" -eq 0 ] && [ "$total" -gt 0 ] && [ "$failed" -eq 0 ]
