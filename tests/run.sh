#!/bin/bash
# Builds the program and its tests, then runs the tests under Mono in a display of their own (Xvfb,
# with the openbox window manager, which minimizing needs) and with a HOME of their own, so that
# Mono's registry and the temp folder are not the user's.
set -e
cd "$(dirname "$0")/.."
dotnet build tests/WallpaperChanger.Tests
cd tests/WallpaperChanger.Tests/bin/Debug/net48
export HOME="$(mktemp -d)" TMPDIR="$(mktemp -d)" MONO_IOMAP=all
sh ../../../../../stubs/windows/prepare.sh .
xvfb-run -a -s "-screen 0 1280x800x24" sh -c \
    "openbox & sleep 1; mono xunit.console.exe WallpaperChanger.Tests.dll -noappdomain -parallel none $*"
