#!/bin/bash
# Builds every part and runs every test: ./build.sh
# Windows Forms under Mono needs a display: without DISPLAY, an Xvfb on :99 is started for the tests.
set -e
cd "$(dirname "$0")"
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    Xvfb :99 >/dev/null 2>&1 &
    trap "kill $! 2>/dev/null || true" EXIT
fi
dotnet build cdr.slnx
packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/*/bin/Debug/net48/*.Tests.dll
