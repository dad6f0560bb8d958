#!/bin/sh
# Stand-in for the handheld radio (a device; no radio is rebuilt here): a pseudo-terminal pair from
# socat. One end is linked as COM1 in the working folder, where the program's SerialPort opens
# "COM1"; what is written to the other end, linked as radio, reaches the program as the radio's
# sentences, e.g. printf '$GPWPL,3800.00,N,07900.00,W,VELSANO*1A\r\n' > radio
# It runs the command it is given with modemlines.c built and preloaded, then ends the pair.
stubs=$(cd "$(dirname "$0")" && pwd)
cc -shared -fPIC -o "$stubs/modemlines.so" "$stubs/modemlines.c" -ldl || exit 1
socat pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=radio &
pair=$!
while [ ! -e COM1 ] || [ ! -e radio ]; do sleep 0.1; done
LD_PRELOAD="$stubs/modemlines.so" "$@"
status=$?
kill $pair
exit $status
