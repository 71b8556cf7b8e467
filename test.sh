#!/usr/bin/env bash
# Builds both programs and their tests, then runs the tests under Xvfb. CalbeRia's tests need the
# MariaDB server that .ci/mariadb starts (see README.md).
set -uo pipefail
cd "$(dirname "$0")"
dotnet build BSO.slnx || exit 1
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
log=$(mktemp)
MONO_IOMAP=all xvfb-run -a mono "$runner" 002_InstaladorBSOF/tests/bin/Debug/net48/InstaladorBSOF.Tests.dll -noappdomain 2>&1 | tee -a "$log"
rc1=$?
xvfb-run -a mono "$runner" 001_CalbeRia/tests/bin/Debug/net48/CalbeRia.Tests.exe -noappdomain 2>&1 | tee -a "$log"
rc2=$?
total=$(grep -o 'Total: [0-9]*' "$log" | awk '{s+=$2} END {print s+0}')
failed=$(grep -o 'Errors: [0-9]*, Failed: [0-9]*' "$log" | awk '{gsub(",","");s+=$2+$4} END {print s+0}')
echo "$((total-failed)) passed, $failed failed"
[ "$rc1" -eq 0 ] && [ "$rc2" -eq 0 ] && [ "$total" -gt 0 ] && [ "$failed" -eq 0 ]
