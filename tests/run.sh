#!/bin/bash
# Builds the program, the stand-in tracker and the tests, then runs every test under Mono on an Xvfb
# display, with the stand-in modem lines preloaded (stubs/preload.sh).
set -e
cd "$(dirname "$0")/.."
dotnet build tests -v q -nologo
runner=$(dotnet nuget locals global-packages -l | sed -n 's/^global-packages: //p')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
xvfb-run -a stubs/preload.sh mono "$runner" tests/bin/Debug/net48/EvviZo.Tests.dll -noshadow -parallel none "$@"
