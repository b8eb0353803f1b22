#!/usr/bin/env bash
# Construye todo y corre las pruebas de misaNix (xunit 2 con mono, bajo Xvfb si no hay pantalla).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServer/SqlServer.vbproj -c Release -v q -nologo
dotnet build stubs/ChecadasWeb/ChecadasWeb.vbproj -c Release -v q -nologo
dotnet build tests/misaNix.Tests.vbproj -c Release -v q -nologo
export MONO_IOMAP=all
runner="$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)"
correr() {
  local run=(mono --debug "$runner" tests/bin/Release/net48/misaNix.Tests.dll -parallel none -noshadow "$@")
  if [ -z "${DISPLAY:-}" ]; then xvfb-run -a -s "-screen 0 1600x900x24" "${run[@]}"; else "${run[@]}"; fi
}
# Mono under WinForms now and then dies in native code (SIGSEGV) before the runner's summary, so
# each test class runs in its own process, and a run that dies goes again, twice at most.
# With arguments (e.g. -class misaNix.Tests.LoginTests) only that run is made.
log=$(mktemp)
trap 'rm -f "$log"' EXIT
una() {
  local vez
  for vez in 1 2 3; do
    correr "$@" 2>&1 | tee "$log"
    grep -q "=== TEST EXECUTION SUMMARY ===" "$log" && return 0
    echo "the test run ended without its summary; running it again"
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
