#!/usr/bin/env bash
# Builds the program and its tests, loads the database and runs the tests under Mono (and Xvfb when there is no display).
set -e
cd "$(dirname "$0")"
bash install.sh
bash db/setup.sh
dotnet build tests/Tests.vbproj -nologo -v q -clp:NoSummary
out=tests/bin/Debug/net48
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
export MONO_IOMAP=all
cmd=(mono "$runner" "$out/Tests.dll" -noshadow -parallel none)
if [ -z "$DISPLAY" ]; then cmd=(xvfb-run -a -s "-screen 0 1366x768x24" "${cmd[@]}"); fi
set +e
"${cmd[@]}" | tee /tmp/xunit.out
rc=${PIPESTATUS[0]}
set -e
line=$(grep -E '=== TEST EXECUTION SUMMARY ===' -A3 /tmp/xunit.out | grep -E 'Total: ' | tail -1)
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
[ -n "$total" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((total - failed - skipped)) passed, $failed failed, $skipped skipped"
exit $rc
