#!/usr/bin/env bash
# Stand-in for the handy terminal on the serial line: lrzsz's rb receives YMODEM batches on a
# pseudo-terminal that socat links as the program's port (Mono opens the port name as a path),
# into a folder of its own. rb starts again after each batch, for the next terminal; once the
# program has closed the port, or rb has stopped, the pseudo-terminal is made again.
# Usage: handy_terminal.sh <port link, e.g. bin/COM1> <folder for the received files>
link=$(cd "$(dirname "$1")" && pwd)/$(basename "$1")
mkdir -p "$2" && cd "$2" || exit 1
while :; do
    socat PTY,link="$link",raw,echo=0,wait-slave SYSTEM:'while rb -qy; do true; done'
    sleep 0.2
done
