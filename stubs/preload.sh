#!/bin/bash
# Runs the given command with the stand-in modem lines of ptyfix.c preloaded, so that Mono's
# SerialPort opens the stand-in serial line (a pseudo-terminal). Builds ptyfix.so first when needed.
here=$(cd "$(dirname "$0")" && pwd)
if [ ! -f "$here/bin/ptyfix.so" ] || [ "$here/ptyfix.c" -nt "$here/bin/ptyfix.so" ]; then
    mkdir -p "$here/bin" && gcc -shared -fPIC -o "$here/bin/ptyfix.so" "$here/ptyfix.c" -ldl || exit 1
fi
LD_PRELOAD="$here/bin/ptyfix.so${LD_PRELOAD:+:$LD_PRELOAD}" exec "$@"
