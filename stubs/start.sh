#!/usr/bin/env bash
# Starts the utility with its stand-ins: the display stand-in behind a pseudo-terminal linked as
# $DSP_PORT (default /dev/ttyUSB0; pick it in the COM Port combo), its hex log in $DSP_LOG
# (default stubs/bin/display.log), the serial-line preload and the user32 library. The window opens
# on $DISPLAY, or under xvfb-run when none is set.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/stubs/build.sh"
dotnet build "$root/src/DSP840UUtility/DSP840UUtility.vbproj" -nologo -v q
port=${DSP_PORT:-/dev/ttyUSB0}
socat pty,raw,echo=0,link="$port" "EXEC:mono $root/stubs/bin/DisplayStandIn.exe $root/stubs/bin/received-firmware.bin" 2>"${DSP_LOG:-$root/stubs/bin/display.log}" &
standin=$!
trap 'kill $standin' EXIT
export LD_PRELOAD=$root/stubs/bin/libptymodem.so LD_LIBRARY_PATH=$root/stubs/bin
cd "$root/src/DSP840UUtility/bin/Debug/net48"
if [ -n "${DISPLAY:-}" ]; then
  mono DSP840UUtility.exe
else
  xvfb-run -a -s "-screen 0 1024x768x24" mono DSP840UUtility.exe
fi
