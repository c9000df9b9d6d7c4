#!/bin/sh
# Builds the program and its tests, then runs the tests under Xvfb with the USB-ISS stand-in.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/WeltaLia.Tests.vbproj -nologo -v q
# The kept settings (under LocalApplicationData) go to a folder of their own.
export XDG_DATA_HOME="$(mktemp -d)"
exec sh stubs/UsbIss/with-standin.sh timeout 900 xvfb-run -a -s "-screen 0 1024x900x24" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/bin/Debug/net48/WeltaLia.Tests.dll -parallel none -noappdomain "$@"
