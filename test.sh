#!/usr/bin/env bash
# Builds the program and its tests, loads the database and runs the tests under Mono (and Xvfb when there is no display).
set -e
cd "$(dirname "$0")"
bash install.sh
bash db/setup.sh
dotnet build tests/Tests.vbproj -nologo -v q -clp:NoSummary
out=tests/bin/Debug/net48
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# The outside programs and servers' stand-ins (stubs/); under xunit Application.StartupPath is the runner's folder.
bash stubs/programas/instalar.sh "$out" "$(dirname "$runner")"
bash stubs/telegram/start.sh >/tmp/servicios-telegram.log 2>&1 & telegram=$!
bash stubs/smtp/start.sh >/tmp/servicios-smtp.log 2>&1 & smtp=$!
trap 'kill $telegram $smtp 2>/dev/null' EXIT
for i in $(seq 60); do (echo >/dev/tcp/127.0.0.1/8081) 2>/dev/null && (echo >/dev/tcp/127.0.0.1/465) 2>/dev/null && break; sleep 1; done
export MONO_IOMAP=all
# The program writes and reads dates as day/month/year: it runs in the branches' culture (Spanish, Mexico).
export LANG=es_MX.UTF-8
cmd=(timeout 2400 mono "$runner" "$out/Tests.dll" -noshadow -parallel none)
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
