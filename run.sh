#!/usr/bin/env bash
# ./run.sh test  builds the program and its tests and runs them under Xvfb.
# ./run.sh       starts the PCM device stand-in on /dev/ttyUSB0 and the program beside it, on $DISPLAY
#                or, where there is none, under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/serial_shim.so stubs/serial_shim.c -ldl
export LD_PRELOAD="$PWD/stubs/serial_shim.so"
# Mono opens and closes one display connection before the one that it keeps; without -noreset, Xvfb
# resets when that first one closes and may drop the next.
XVFB=(xvfb-run -a -s "-screen 0 1280x1024x24 -noreset")
if [ "${1:-}" = test ]; then
    exec "${XVFB[@]}" dotnet test tests
fi
dotnet build src
python3 stubs/pcm_device.py &
trap 'kill $!' EXIT
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/net48/PumpConditionMonitor.exe
else
    "${XVFB[@]}" mono src/bin/Debug/net48/PumpConditionMonitor.exe
fi
