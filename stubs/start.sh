#!/bin/bash
# Starts the program as its users run it, on the stand-in serial line with the stand-in GPS tracker
# on its far end: socat makes the line (the program's end is /dev/ttyUSB0, or $EVVIZO_PORT), the
# tracker prints what it receives here, and the program runs with the stand-in modem lines preloaded.
set -e
cd "$(dirname "$0")/.."
port=${EVVIZO_PORT:-/dev/ttyUSB0}
far=/tmp/evvizo-tracker
dotnet build stubs/Tracker -v q -nologo
dotnet build src -v q -nologo
socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$far" &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
while [ ! -e "$far" ] || [ ! -e "$port" ]; do sleep 0.1; done
stubs/preload.sh mono stubs/Tracker/bin/Debug/net48/Tracker.exe "$far" stubs/Tracker/memory.txt &
stubs/preload.sh mono src/bin/Debug/net48/EvviZo.exe
