#!/bin/bash
# Builds the program and its tests, then runs the tests under Mono, in a display of their own
# (Xvfb) where there is none, with a HOME of their own so Mono's registry is not the user's.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/WallpaperChanger.Tests
cd tests/WallpaperChanger.Tests/bin/Debug/net48
export HOME="$(mktemp -d)" MONO_IOMAP=all TMPDIR="$(mktemp -d)"
sh ../../../../../stubs/windows/prepare.sh .
run="mono xunit.console.exe WallpaperChanger.Tests.dll -noappdomain -parallel none $*"
if [ -n "$DISPLAY" ]; then $run; else xvfb-run -a -s "-screen 0 1280x800x24" $run; fi
