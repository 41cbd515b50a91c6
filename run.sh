#!/usr/bin/env bash
# ./run.sh test  builds the program and its tests and runs them under Xvfb.
# ./run.sh       starts the PCM device stand-in on /dev/ttyUSB0 and the program beside it, on $DISPLAY
#                or, where there is none, under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
gcc -shared -fPIC -o stubs/serial_shim.so stubs/serial_shim.c -ldl
export LD_PRELOAD="$PWD/stubs/serial_shim.so"
if [ "${1:-}" = test ]; then
    exec xvfb-run -a dotnet test tests
fi
dotnet build src
python3 stubs/pcm_device.py &
trap 'kill $!' EXIT
if [ -n "${DISPLAY:-}" ]; then
    mono src/bin/Debug/net48/PumpConditionMonitor.exe
else
    xvfb-run -a mono src/bin/Debug/net48/PumpConditionMonitor.exe
fi
