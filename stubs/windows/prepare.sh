#!/bin/sh
# Stand-in for the Windows host under Mono: builds libuser32.so into the program's folder ($1),
# and creates in Mono's registry ($HOME/.mono/registry, key names in lower case) the two keys
# that every Windows has and that the program writes: Control Panel\Desktop and the Run key.
set -e
gcc -shared -fPIC -o "$1/libuser32.so" "$(dirname "$0")/user32.c"
registry="$HOME/.mono/registry/CurrentUser"
mkdir -p "$registry/control panel/desktop" "$registry/software/microsoft/windows/currentversion/run"
