#!/usr/bin/env bash
# Builds the programs and their tests, runs every test under mono in a virtual display and
# ends with the line "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
paquetes=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: *//')
runner="$paquetes/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
pasados=0; fallados=0; estado=0
for proyecto in tests/SyriRa.Tests/SyriRa.Tests.vbproj tests/Form1.Tests/Form1.Tests.csproj; do
    dotnet build "$proyecto" -nologo -v q -clp:ErrorsOnly || exit 1
    dll="$(dirname "$proyecto")/bin/Debug/net48/$(basename "${proyecto%.*}").dll"
    salida=$(mktemp)
    timeout 1200 xvfb-run -a mono "$runner" "$dll" -appdomains denied 2>&1 | tee "$salida"
    [ "${PIPESTATUS[0]}" -eq 0 ] || estado=1
    total=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$salida" | tail -1)
    [ -n "$total" ] || { total="0 1 0"; estado=1; }
    set -- $total
    pasados=$((pasados + $1 - $3)); fallados=$((fallados + $2 + $3))
    rm -f "$salida"
done
echo "$pasados passed, $fallados failed"
exit $estado
