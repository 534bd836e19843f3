#!/bin/sh
# Builds every part and runs the tests under Xvfb, with a HOME of their own.
set -e
cd "$(dirname "$0")"
dotnet build -nologo tests/Tests.vbproj
runner=$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
    mono "$runner" tests/bin/Debug/net48/Tests.dll -parallel none -noappdomain
