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
trap 'kill $telegram $smtp 2>/dev/null || true' EXIT
for i in $(seq 60); do (echo >/dev/tcp/127.0.0.1/8081) 2>/dev/null && (echo >/dev/tcp/127.0.0.1/587) 2>/dev/null && break; sleep 1; done
export MONO_IOMAP=all
# The program writes and reads dates as day/month/year: it runs in the branches' culture (Spanish, Mexico).
export LANG=es_MX.UTF-8
# Each test class runs in a mono process of its own; a class whose process dies before xunit's summary
# (Mono's WinForms has crashed natively here now and then) is run again, up to three times in all.
passed=0; failed=0; skipped=0; rc=0
for class in $(sed -n 's/^Public Class \([A-Za-z]*Tests\)$/\1/p' tests/*.vb); do
  for try in 1 2 3; do
    cmd=(timeout 900 mono "$runner" "$out/Tests.dll" -noshadow -parallel none -class "WindowsApplication1.Tests.$class")
    if [ -z "$DISPLAY" ]; then cmd=(xvfb-run -a -s "-screen 0 1366x768x24" "${cmd[@]}"); fi
    "${cmd[@]}" > /tmp/xunit.out 2>&1 || true
    line=$(grep -A3 '=== TEST EXECUTION SUMMARY ===' /tmp/xunit.out | grep -E 'Total: ' | tail -1)
    [ -n "$line" ] && break
  done
  grep -E '\[FAIL\]|\[SKIP\]|^\s+(Assert|System\.|Expected|Actual)' /tmp/xunit.out || true
  if [ -z "$line" ]; then echo "$class: no result"; tail -20 /tmp/xunit.out; failed=$((failed + 1)); rc=1; continue; fi
  t=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/'); f=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/'); k=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
  echo "$class: $((t - f - k)) passed, $f failed, $k skipped"
  passed=$((passed + t - f - k)); failed=$((failed + f)); skipped=$((skipped + k))
  [ "$f" = 0 ] || rc=1
done
echo "$passed passed, $failed failed, $skipped skipped"
exit $rc
