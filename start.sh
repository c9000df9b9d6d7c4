#!/bin/sh
# Starts the program under Mono with the USB-ISS stand-in (see stubs/UsbIss/with-standin.sh).
# Needs a display: xvfb-run -a sh start.sh
set -e
cd "$(dirname "$0")"
dotnet build src/WeltaLia.vbproj -nologo -v q
exec sh stubs/UsbIss/with-standin.sh mono src/bin/Debug/net48/WeltaLia.exe
