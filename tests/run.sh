#!/usr/bin/env bash
# Construye todo y corre las pruebas de misaNix (xunit 2 con mono, bajo Xvfb si no hay pantalla).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/SqlServer/SqlServer.vbproj -c Release -v q -nologo
dotnet build stubs/ChecadasWeb/ChecadasWeb.vbproj -c Release -v q -nologo
dotnet build tests/misaNix.Tests.vbproj -c Release -v q -nologo
export MONO_IOMAP=all
runner="$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)"
run=(mono "$runner" tests/bin/Release/net48/misaNix.Tests.dll -parallel none -noshadow "$@")
correr() { if [ -z "${DISPLAY:-}" ]; then xvfb-run -a -s "-screen 0 1600x900x24" "${run[@]}"; else "${run[@]}"; fi; }
# Mono now and then dies in native code (SIGSEGV) before the runner's summary: then the run goes again, twice at most.
log=$(mktemp)
set +e
correr 2>&1 | tee "$log"; rc=${PIPESTATUS[0]}
for vez in 1 2; do
  grep -q "=== TEST EXECUTION SUMMARY ===" "$log" && break
  echo "the test run ended without its summary (rc $rc); running it again"
  correr 2>&1 | tee "$log"; rc=${PIPESTATUS[0]}
done
rm -f "$log"
exit $rc
