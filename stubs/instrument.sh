#!/bin/bash
# Starts the instrument stand-in, which is not part of the program: it serves MEMORY_FILE as the
# instrument on the serial port /dev/ttyS<NUMBER> (a pseudo-terminal linked by socat; NUMBER 5
# unless given). With a COMMAND, runs it beside the stand-in with the pty preload and then stops
# the stand-in; without one, serves until stopped.
# usage: bash stubs/instrument.sh MEMORY_FILE [NUMBER [COMMAND...]]
set -e
here=$(cd "$(dirname "$0")" && pwd)
memory=$(realpath "$1")
link=/dev/ttyS${2:-5}
[ "$here/ptymodem.so" -nt "$here/ptymodem.c" ] || gcc -shared -fPIC -o "$here/ptymodem.so" "$here/ptymodem.c" -ldl
exe=$here/bin/Debug/net48/Instrument.exe
[ "$exe" -nt "$here/Instrument.vb" ] || dotnet build -nologo -v q "$here/Instrument.vbproj" >/dev/null
serve() { exec socat "PTY,link=$link,raw,echo=0" "EXEC:mono $exe $memory"; }
[ $# -gt 2 ] || serve
serve &
trap 'kill $! 2>/dev/null || true' EXIT
while [ ! -e "$link" ]; do sleep 0.1; done
shift 2
LD_PRELOAD="$here/ptymodem.so" MONO_IOMAP=all "$@"
