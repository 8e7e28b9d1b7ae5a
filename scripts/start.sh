#!/bin/bash
# Starts DorvoRio in the given mode (SERVER or CLIENT) under Mono, on Xvfb when there is no display.
set -e
cd "$(dirname "$0")/.."
MODE=${1:-SERVER}
export MONO_IOMAP=all
dotnet build src -nologo -v q
cd src/bin/Debug/net48
if [ -z "$DISPLAY" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" mono DorvoRio.exe; else exec mono DorvoRio.exe; fi
