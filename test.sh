#!/bin/bash
# Builds everything and runs all tests under Mono, on a virtual display when there is none.
cd "$(dirname "$0")"
dotnet build SDRMemory6k.sln -v q -nologo || exit 1
if [ -z "$DISPLAY" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  XVFB=$!
  trap 'kill $XVFB' EXIT
  export DISPLAY=:98
  sleep 1
fi
RUNNER=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
# Written to a file, not a pipe: the SmartSDR stand-in the tests start would hold a pipe open.
MONO_IOMAP=all mono "$RUNNER" tests/SDRMemory6k.Tests/bin/Debug/net48/SDRMemory6k.Tests.dll -parallel none -noshadow > /tmp/SDRMemory6k-tests.log 2>&1
STATUS=$?
pkill -x SmartSDR
cat /tmp/SDRMemory6k-tests.log
# The closing line: passed and failed counts from the runner's summary.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/SDRMemory6k-tests.log |
  while read total errors failed skipped; do echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"; done
exit $STATUS
