#!/bin/bash
# Starts the radio modem stand-in (used to run Radio Manager without hardware)
# on a pseudo-terminal linked as /dev/ttyUSB<n>, in the background.
# Usage: stubs/start-radio.sh [n]
#   env RADIO_PORT=n (default 0; the argument wins), RADIO_MODEL (default RV-M7-GX),
#   RADIO_NEIGHBOUR (neighbour unit id answering PING, default 0042)
# Prints the path of ptyshim.so, to be used as LD_PRELOAD for the program under mono.
# The socat pid goes to /tmp/radio-ttyUSB<n>.pid, its log to /tmp/radio-ttyUSB<n>.log.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
n="${1:-${RADIO_PORT:-0}}"
model="${RADIO_MODEL:-RV-M7-GX}"
neighbour="${RADIO_NEIGHBOUR:-0042}"
link="/dev/ttyUSB$n"
pidfile="/tmp/radio-ttyUSB$n.pid"
log="/tmp/radio-ttyUSB$n.log"
exe="$here/RadioStandIn/bin/Release/net48/RadioStandIn.exe"

[ -f "$here/ptyshim.so" ] || gcc -shared -fPIC -o "$here/ptyshim.so" "$here/ptyshim.c" -ldl
[ -f "$exe" ] || dotnet build -c Release "$here/RadioStandIn/RadioStandIn.vbproj" >&2

# a stand-in started earlier on the same link is replaced
if [ -f "$pidfile" ] && kill -0 "$(cat "$pidfile")" 2>/dev/null; then
    kill "$(cat "$pidfile")"
    while kill -0 "$(cat "$pidfile")" 2>/dev/null; do sleep 0.1; done
fi
[ -L "$link" ] && rm -f "$link"

socat PTY,link="$link",raw,echo=0 EXEC:"mono $exe $model $neighbour" </dev/null >"$log" 2>&1 &
echo $! >"$pidfile"
for _ in $(seq 100); do
    [ -e "$link" ] && break
    kill -0 "$(cat "$pidfile")" 2>/dev/null || { cat "$log" >&2; exit 1; }
    sleep 0.1
done
[ -e "$link" ] || { echo "no $link after 10 s" >&2; exit 1; }
echo "$here/ptyshim.so"
