#!/bin/bash
# Stand-in for a serial mouse on port 1: a pseudo-terminal linked as COM1 in the current folder,
# sending on what is written to the named pipe "mouse" beside it. Runs the given command there
# with modemlines.so preloaded, so that Mono's SerialPort opens the pseudo-terminal.
# Usage: stubs/serialmouse.sh COMMAND [ARGUMENT...]
stubs=$(cd "$(dirname "$0")" && pwd)
[ "$stubs/modemlines.so" -nt "$stubs/modemlines.c" ] ||
    gcc -shared -fPIC -o "$stubs/modemlines.so" "$stubs/modemlines.c" -ldl || exit 1
rm -f COM1 mouse
socat -U PTY,link=COM1,raw,echo=0 PIPE:mouse,ignoreeof &
trap "kill $!" EXIT
while [ ! -e COM1 ] || [ ! -p mouse ]; do sleep 0.1; done
SERIAL_MOUSE=$PWD LD_PRELOAD=$stubs/modemlines.so "$@"
