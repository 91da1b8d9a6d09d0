#!/usr/bin/env bash
# bash torrono.sh test   builds the program and runs every test
# bash torrono.sh start  builds the program and starts it
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
case "${1:-}" in
  test)
    dotnet build src/TorroNo.vbproj -v q -nologo
    xvfb-run -a dotnet test tests/TorroNo.Tests -nologo
    ;;
  start)
    dotnet build src/TorroNo.vbproj -v q -nologo
    mono src/bin/Debug/net48/TorroNo.exe
    ;;
  *) echo "usage: bash torrono.sh test|start"; exit 2 ;;
esac
