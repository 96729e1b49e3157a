#!/usr/bin/env bash
# Runs the xunit tests under mono; a filter argument passes on (-method/-class).
cd "$(dirname "$0")/bin/Debug" && MONO_IOMAP=all timeout 900 mono xunit.console.exe tests.dll -parallel none -noappdomain "$@"
