#!/bin/sh
# Starts the modem stand-in on a pseudo-terminal linked at the port name (default /dev/ttyUSB0);
# each message's PDU is appended to the log file (default /tmp/modem.log). Builds it if needed.
# Usage: stubs/modem/start.sh [port] [log]
dir=$(cd "$(dirname "$0")" && pwd)
port=${1:-/dev/ttyUSB0}
log=${2:-/tmp/modem.log}
exe=$dir/bin/Debug/modem.exe
[ "$exe" -nt "$dir/Modem.vb" ] || dotnet build "$dir" >&2 || exit 1
exec socat pty,raw,echo=0,link="$port" EXEC:"mono $exe $log"
