#!/usr/bin/env bash
# Builds the four parts and the stand-ins, then runs every test and prints "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1 DOTNET_CLI_UI_LANGUAGE=en
for p in 001_AppRestarter/src 002_AppUpdater/src 003_PlanfixApiEntities/src 003_PlanfixApiEntities/example \
         stubs/trackerapi stubs/utm stubs/licence-server 004_RenviZo/src/App.vbproj; do
  echo "== build $p"
  dotnet build "$p" -v q -nologo -clp:ErrorsOnly
done
echo "== build stubs/serial"
mkdir -p stubs/serial/bin && gcc -shared -fPIC -O2 -o stubs/serial/bin/modem-ioctl.so stubs/serial/modem-ioctl.c -ldl
passed=0; failed=0; status=0
for t in 003_PlanfixApiEntities/tests 004_RenviZo/tests; do
  echo "== test $t"
  pre=""; lang=${LANG:-C.UTF-8}
  # Market.exe runs in the Russian culture it was made for, and opens a pty as a serial port with the preloaded helper
  [ "$t" = 004_RenviZo/tests ] && pre="$PWD/stubs/serial/bin/modem-ioctl.so" && lang=ru_RU.UTF-8
  out=$(LANG=$lang LD_PRELOAD=$pre xvfb-run -a dotnet test "$t" -nologo --blame-hang-timeout 5m 2>&1) || status=1
  echo "$out" | grep -E "error|Failed |Passed!|Failed!" || true
  line=$(echo "$out" | grep -oE "Failed: +[0-9]+, Passed: +[0-9]+" | tail -1)
  [ -n "$line" ] || { echo "$out" | tail -30; status=1; continue; }
  failed=$((failed + $(echo "$line" | sed -E 's/Failed: +([0-9]+),.*/\1/')))
  passed=$((passed + $(echo "$line" | sed -E 's/.*Passed: +([0-9]+)/\1/')))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && exit $status || exit 1
