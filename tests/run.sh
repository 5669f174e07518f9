#!/bin/bash
# Builds every part and runs every test project under Mono, windows under Xvfb.
# Ends with one line: N passed, N failed.
cd "$(dirname "$0")/.."
dotnet build RowPro.slnx -v q -nologo || exit 1
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe
export MONO_IOMAP=all
passed=0; failed=0
for dll in tests/*/bin/Debug/net48/*.Tests.dll; do
  out=$(xvfb-run -a -s "-screen 0 1280x1024x24" timeout 1200 mono "$runner" "$dll" -noshadow 2>&1)
  echo "$out" | grep -E "\[FAIL\]|Total:" 
  t=$(echo "$out" | sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p')
  if [ -z "$t" ]; then echo "$out" | tail -20; failed=$((failed+1)); continue; fi
  set -- $t
  passed=$((passed + $1 - $2 - $3 - $4)); failed=$((failed + $2 + $3))
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ]
