#!/bin/sh
# Builds and starts the program. MONO_IOMAP lets its backslash paths work; \Temp and
# \windows\beam.exe (the beam stand-in) are made at the root; Xvfb serves where there is no display.
set -e
cd "$(dirname "$0")"
dotnet build stubs/beam/beam.vbproj -o /windows
dotnet build src/PocketGearGear.vbproj
mkdir -p /Temp
cd src/bin/Debug/net48
if [ -n "$DISPLAY" ]; then MONO_IOMAP=all exec mono PocketGearGear.exe; fi
MONO_IOMAP=all exec xvfb-run -a mono PocketGearGear.exe
