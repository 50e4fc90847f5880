#!/bin/bash
# Starts the stand-in for the USB protection key (KeyStandIn.vb): socat links a pseudo-terminal
# at PATH and runs the stand-in on its other end, with REBOOTS as its reboot count; the log goes to
# standard error. It first builds the stand-in and modemlines.so, the preload library that lets
# Mono's SerialPort open a pseudo-terminal; with no arguments it only builds them.
# Usage: key-standin.sh [PATH REBOOTS]
set -e
cd "$(dirname "$0")"
mkdir -p out
[ out/modemlines.so -nt modemlines.c ] || cc -shared -fPIC -o out/modemlines.so modemlines.c -ldl
[ out/KeyStandIn.dll -nt KeyStandIn.vb ] || dotnet build KeyStandIn.vbproj -o out >&2
[ $# -eq 0 ] || exec socat PTY,link="$1",raw,echo=0 EXEC:"dotnet $PWD/out/KeyStandIn.dll $2"
