#!/usr/bin/env bash
# bash torrono.sh test   builds the program and runs every test, with the SQL Server stand-in
# bash torrono.sh start  builds the program and starts it, with the SQL Server stand-in
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build src/TorroNo.vbproj -v q -nologo
bash stubs/SqlServer/sqlserver.sh start
trap 'bash stubs/SqlServer/sqlserver.sh stop' EXIT
case "${1:-}" in
  test) xvfb-run -a dotnet test tests/TorroNo.Tests -nologo ;;
  start) mono src/bin/Debug/net48/TorroNo.exe ;;
  *) echo "usage: bash torrono.sh test|start"; exit 2 ;;
esac
