#!/usr/bin/env bash
# Builds the three programs and the tests, starts what the tests need (Xvfb when no DISPLAY is
# set, the SQL Server and image server stand-ins of stubs/) and runs every test under Mono.
# The last line says "N passed, N failed".
set -u
cd "$(dirname "$0")/.."
export PUERTO_SQL=14333 PUERTO_IMAGENES=18083 MONO_IOMAP=all
pids=""
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 & pids=$! && export DISPLAY=:98
fi
python3 stubs/sqlserver/sqlserver.py $PUERTO_SQL >/tmp/pruebas-sql.log 2>&1 & pids="$pids $!"
python3 stubs/imageserver/imageserver.py $PUERTO_IMAGENES >/tmp/pruebas-imagenes.log 2>&1 & pids="$pids $!"
trap 'kill $pids 2>/dev/null' EXIT
for p in Cliente/InterfaceCliente/InterfaceCliente.vbproj tests/SIGIR.Tests tests/Cliente.Tests; do
  dotnet build -nologo -v q "$p" || { echo "0 passed, 1 failed"; exit 1; }
done
sleep 1
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
passed=0 failed=0
for t in SIGIR Cliente; do
  dir=tests/$t.Tests/bin/Debug/net48
  (cd $dir && timeout 600 mono "$runner" $t.Tests.dll -parallel none -noshadow) | tee /tmp/pruebas-$t.log
  read -r total bad < <(awk -F'[:,] *' '/Total:/ {print $2, $4 + $6 + $8}' /tmp/pruebas-$t.log | tail -1)
  [ -z "${total:-}" ] && { total=1; bad=1; }
  passed=$((passed + total - bad)) failed=$((failed + bad))
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ]
