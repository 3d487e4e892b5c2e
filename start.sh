#!/bin/bash
# Starts SDRMemory6k here with its stand-ins: stubs/SmartSDR runs while the program runs, the
# Website setting points at stubs/website, and the FlexLib stand-in simulates the radio.
cd "$(dirname "$0")"
BIN=002_SDRMemory6k/src/bin/Debug/net48
[ -f "$BIN/SDRMemory6k.exe" ] || dotnet build SDRMemory6k.sln -v q || exit 1
perl -0pi -e "s#(name=\"Website\"[^>]*>\\s*<value>)[^<]*#\$1file://$PWD/stubs/website#" "$BIN/SDRMemory6k.exe.config"
stubs/SmartSDR/SmartSDR &
SMARTSDR=$!
MONO_IOMAP=all mono "$BIN/SDRMemory6k.exe" "$@"
STATUS=$?
kill $SMARTSDR 2>/dev/null
exit $STATUS
