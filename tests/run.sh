#!/usr/bin/env bash
# Construye todo y corre las pruebas de misaNix (xunit 2 con mono, en un Xvfb propio si no hay pantalla).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServer/SqlServer.vbproj -c Release -v q -nologo
dotnet build stubs/ChecadasWeb/ChecadasWeb.vbproj -c Release -v q -nologo
dotnet build tests/misaNix.Tests.vbproj -c Release -v q -nologo
export MONO_IOMAP=all
# Mono's file dialog opens on the desktop folder when it has no last folder (a new machine) and
# refuses to save while that folder is missing, so it is made as a desktop session has it.
mkdir -p "$HOME/Desktop"
runner="$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)"
# A class takes seconds; a run still going after 5 minutes is stuck (Mono can hang unloading the
# test AppDomain) and is ended, which counts as a run that died.
correr() { timeout -k 10 300 mono --debug "$runner" tests/bin/Release/net48/misaNix.Tests.dll -parallel none -noshadow "$@"; }
# Mono under WinForms now and then dies in native code (SIGSEGV) before the runner's summary, so
# each test class runs in its own process, and a run that dies goes again, twice at most.
# With arguments (e.g. -class misaNix.Tests.LoginTests) only that run is made.
log=$(mktemp)
trap 'rm -f "$log"' EXIT
if [ -z "${DISPLAY:-}" ]; then
  # One Xvfb for all the runs, on the first free display from :90
  n=90; while [ -e "/tmp/.X$n-lock" ] || [ -e "/tmp/.X11-unix/X$n" ]; do n=$((n + 1)); done
  Xvfb ":$n" -screen 0 1600x900x24 -nolisten tcp >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb; rm -f "$log"' EXIT
  export DISPLAY=":$n"
  for i in $(seq 1 50); do [ -e "/tmp/.X11-unix/X$n" ] && break; sleep 0.2; done
fi
una() {
  local vez
  for vez in 1 2 3; do
    correr "$@" 2>&1 | tee "$log"
    grep -q "=== TEST EXECUTION SUMMARY ===" "$log" && return 0
    echo "the test run ended without its summary; running it again"
    # the servers the dead run started are ended too (the fixed test ports of tests/App.config)
    pkill -f "$PWD/stubs/SqlServer/bin" ; pkill -f "$PWD/stubs/ChecadasWeb/bin"
    pkill -f "pyftpdlib -i 127.0.0.1 -p 2121" ; pkill -f "aiosmtpd -n -l 127.0.0.1:2526"
  done
  return 1
}
set +e
if [ $# -gt 0 ]; then una "$@"; exit $?; fi
total=0; errores=0; fallidas=0; omitidas=0; rc=0
for clase in $(grep -ho "^Public Class [A-Za-z]*Tests\b" tests/*.vb | awk '{print $3}' | sort -u); do
  if ! una -class "misaNix.Tests.$clase"; then rc=1; errores=$((errores + 1)); continue; fi
  linea=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" "$log" | tail -1)
  total=$((total + $(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$linea")))
  errores=$((errores + $(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$linea")))
  fallidas=$((fallidas + $(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$linea")))
  omitidas=$((omitidas + $(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$linea")))
done
echo "=== ALL TEST CLASSES ==="
echo "   misaNix.Tests  Total: $total, Errors: $errores, Failed: $fallidas, Skipped: $omitidas"
[ $rc -eq 0 ] && [ $errores -eq 0 ] && [ $fallidas -eq 0 ]
