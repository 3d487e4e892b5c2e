#!/bin/bash
# Builds everything and runs all tests under Mono, on a virtual display when there is none.
set -e
cd "$(dirname "$0")"
dotnet build SDRMemory6k.sln -v q -nologo
if [ -z "$DISPLAY" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB=$!
  trap 'kill $XVFB' EXIT
  export DISPLAY=:98
  sleep 1
fi
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
MONO_IOMAP=all mono "$RUNNER" tests/SDRMemory6k.Tests/bin/Debug/net48/SDRMemory6k.Tests.dll -parallel none -noshadow
