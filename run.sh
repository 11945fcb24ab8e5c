#!/usr/bin/env bash
# bash run.sh test: builds the program and its tests and runs them.
# bash run.sh start: builds the program and starts it.
# Installs Mono and Xvfb from Debian's packages where they are missing, runs under Xvfb when there
# is no display, and runs the CynoNex stand-in (stubs/CynoNex) meanwhile.
set -euo pipefail
cd "$(dirname "$0")"
case "${1:-}" in
  test)
    dotnet build tests/Tests.vbproj
    # The tests change the CynoNex data, so the stand-in serves a copy.
    export CYNONEX_PRODUCTS=$(mktemp)
    cp stubs/CynoNex/products.xml "$CYNONEX_PRODUCTS"
    run=(dotnet test tests/Tests.vbproj --no-build) ;;
  start)
    dotnet build src/App.vbproj
    export QUOTEWERKS_DOCUMENT="${QUOTEWERKS_DOCUMENT-$PWD/stubs/QuoteWerks/document.txt}"
    run=(mono src/bin/Debug/net48/App.exe) ;;
  *) echo "usage: bash run.sh test|start" >&2; exit 2 ;;
esac

if ! dpkg -s mono-complete xvfb >/dev/null 2>&1; then
  apt-get update -q
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete xvfb
fi
dotnet build stubs/CynoNex/CynoNex.vbproj
log=$(mktemp)
trap 'kill $(jobs -p) 2>/dev/null; wait' EXIT
if [ -z "${DISPLAY:-}" ]; then
  Xvfb -displayfd 3 -screen 0 1024x768x24 -nolisten tcp 3>"$log" 2>/dev/null &
  until [ -s "$log" ]; do sleep 0.2; done
  export DISPLAY=:$(cat "$log")
fi
mono stubs/CynoNex/bin/Debug/net48/CynoNex.exe >"$log" 2>&1 &
until grep -q listening "$log"; do
  kill -0 $! 2>/dev/null || { cat "$log"; exit 1; }
  sleep 0.2
done
"${run[@]}"
