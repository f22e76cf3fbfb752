#!/usr/bin/env bash
# Builds the program, the LogicalDisk stand-in and the tests, then runs the tests under Xvfb
# with a fresh HOME, so that Mono's registry (the program's settings) starts empty.
set -e
cd "$(dirname "$0")/.."
dotnet build stubs/LogicalDisk/LogicalDisk.vbproj
dotnet build tests/FreeHDDLed.Tests.vbproj
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
HOME=$(mktemp -d) xvfb-run -a -s "-screen 0 1024x768x24" mono "$runner" tests/bin/Debug/net48/FreeHDDLed.Tests.dll -noshadow -parallel none
