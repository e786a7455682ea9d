#!/usr/bin/env bash
# Builds the solution and runs both test projects under Mono; ends with "N passed, N failed".
set -eo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build vsdr.sln -c Release -nologo -v q
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe
passed=0; failed=0; rc=0
for t in CsTests VbTests; do
  dll=tests/$t/bin/Release/net48/$t.dll
  out=$(mktemp)
  mono "$runner" "$dll" -noappdomain -parallel none 2>&1 | tee "$out" || rc=1
  line=$(grep -E "Total: [0-9]+" "$out" | tail -1)
  t_total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
  t_failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
  t_skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  [ -n "$line" ] || { t_total=0; t_failed=1; t_skipped=0; rc=1; }
  passed=$((passed + t_total - t_failed - t_skipped)); failed=$((failed + t_failed))
  rm -f "$out"
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$rc" -eq 0 ]
