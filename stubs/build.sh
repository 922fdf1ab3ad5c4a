#!/usr/bin/env bash
# Builds the stand-ins into stubs/bin: libuser32.so (user32's work area), libptymodem.so (the
# pty's modem lines and line settings, for LD_PRELOAD) and DisplayStandIn.exe (the display on the
# serial line).
set -eu
cd "$(dirname "$0")"
mkdir -p bin
gcc -shared -fPIC -O2 -o bin/libuser32.so user32.c -lX11
gcc -shared -fPIC -O2 -o bin/libptymodem.so ptymodem.c -ldl
dotnet build DisplayStandIn/DisplayStandIn.vbproj -nologo -v q -o bin
