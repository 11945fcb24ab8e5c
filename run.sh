#!/usr/bin/env bash
# bash run.sh test: builds the program and its tests and runs them.
# bash run.sh start: builds the program and starts it.
# Installs Mono and Xvfb from Debian's packages where they are missing, and runs under Xvfb when
# there is no display.
set -euo pipefail
cd "$(dirname "$0")"
if ! dpkg -s mono-complete xvfb >/dev/null 2>&1; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete xvfb
fi
display=()
if [ -z "${DISPLAY:-}" ]; then display=(xvfb-run -a -s "-screen 0 1024x768x24"); fi

case "${1:-}" in
  test)
    dotnet build tests/Tests.vbproj
    "${display[@]}" dotnet test tests/Tests.vbproj --no-build
    ;;
  start)
    dotnet build src/App.vbproj
    "${display[@]}" mono src/bin/Debug/net48/App.exe
    ;;
  *) echo "usage: bash run.sh test|start" >&2; exit 2 ;;
esac
