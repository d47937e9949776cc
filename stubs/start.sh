#!/bin/bash
# Builds the program and the controller stand-in, starts the stand-in on /dev/ttyUSB7 (direct line)
# and /dev/ttyUSB8 (behind a modem that answers the number 123456), then runs the program from its
# output folder. The stand-ins stop when the program ends.
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build -v q "$root/src" >/dev/null
dotnet build -v q "$root/stubs" >/dev/null
stub="$root/stubs/bin/Debug/net48"
socat pty,raw,echo=0,link=/dev/ttyUSB7 EXEC:"mono $stub/ControllerStub.exe $stub/memory.hex" &
direct=$!
socat pty,raw,echo=0,link=/dev/ttyUSB8 EXEC:"mono $stub/ControllerStub.exe $stub/memory.hex 123456" &
modem=$!
trap 'kill $direct $modem 2>/dev/null' EXIT
sleep 1
cd "$root/src/bin/Debug/net48"
"$root/stubs/mono-env.sh" mono "Aqua Control 2008.exe"
