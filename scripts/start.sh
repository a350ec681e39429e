#!/usr/bin/env bash
# Starts MT0604B with its stand-ins: MariaDB, and the handy terminal (stubs/handy_terminal.sh) on
# the port that INI/Handy_B.xml names, receiving into handy-received/. Arguments go to the program.
. "$(dirname "$0")/services.sh"
dotnet build "$root/src/MT0604B.vbproj" || exit 1
cd "$root/src/bin/Debug/net48" || exit 1
port=$(sed -n 's:.*<XmlPort>\(.*\)</XmlPort>.*:\1:p' INI/Handy_B.xml)
setsid bash "$root/stubs/handy_terminal.sh" "COM$port" "$root/handy-received" &
terminal=$!
trap 'kill -- -$terminal 2>/dev/null' EXIT
LD_PRELOAD="$root/stubs/libptymodem.so" mono MT0604B.exe "$@"
