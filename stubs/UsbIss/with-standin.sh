#!/bin/sh
# Runs a command with the USB-ISS stand-in joined by socat to /dev/ttyUSB-COM7, in a mount
# namespace where /dev/ttyS0, the machine's console, is /dev/null, so no port probe reaches it.
# The stand-in answers with pressure count $STANDIN_PRESSURE (8192), temperature count
# $STANDIN_TEMPERATURE (600) at address $STANDIN_ADDRESS (0x28).
set -e
cd "$(dirname "$0")"
dotnet build UsbIss.vbproj -nologo -v q -o bin/out >/dev/null
gcc -shared -fPIC -o bin/ptyfix.so ptyfix.c -ldl
cd ../..
exec unshare -m sh -c '
  mount --bind /dev/null /dev/ttyS0
  rm -f /dev/ttyUSB-COM7
  socat PTY,link=/dev/ttyUSB-COM7,raw,echo=0 EXEC:"mono stubs/UsbIss/bin/out/UsbIss.exe ${STANDIN_PRESSURE:-8192} ${STANDIN_TEMPERATURE:-600} ${STANDIN_ADDRESS:-0x28}" &
  standin=$!
  sleep 1
  rc=0
  MONO_IOMAP=all LD_PRELOAD=$PWD/stubs/UsbIss/bin/ptyfix.so "$@" || rc=$?
  kill $standin
  exit $rc' sh "$@"
