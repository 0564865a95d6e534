#!/usr/bin/env bash
# Stand-in for the XBee radio on COM12. Use: stubs/xbee/radio.sh COMMAND [ARGS...]
# Runs the command with a pseudo-terminal pair made by socat: ./COM12 in the current folder is
# the program's port (XBEE_PORT) and XBEE_RADIO the radio's end. Each frame that reaches the
# radio is printed as one line of hex. modemlines.so is preloaded because Mono's SerialPort.Open
# fails on a pseudo-terminal, which has no modem lines.
here=$(cd "$(dirname "$0")" && pwd)
[ -f "$here/modemlines.so" ] || gcc -shared -fPIC -o "$here/modemlines.so" "$here/modemlines.c" -ldl || exit 1
dir=$(mktemp -d)
export XBEE_PORT=$PWD/COM12 XBEE_RADIO=$dir/radio
socat -x pty,rawer,link="$XBEE_PORT" pty,rawer,link="$XBEE_RADIO" \
    2> >(awk '/^>/ { getline; print "radio got:" $0; fflush() }') &
radio=$!
until [ -e "$XBEE_PORT" ] && [ -e "$XBEE_RADIO" ]; do
    kill -0 $radio 2>/dev/null || exit 1
    sleep 0.1
done
# Both ends stay open here, so that socat goes on when the program closes the port.
sleep infinity 3<>"$XBEE_PORT" 4<>"$XBEE_RADIO" &
holder=$!
trap 'kill $holder $radio; wait $radio; rm -rf "$dir" "$XBEE_PORT"' EXIT
LD_PRELOAD="$here/modemlines.so${LD_PRELOAD:+:$LD_PRELOAD}" "$@"
