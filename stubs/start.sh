#!/bin/bash
# Start for the robot stand-in. stubs/start.sh PROGRAM [READINGS...] starts the board
# (stubs/board) with the readings of its queries, such as B=4,1,7 D=12, on the far end of a
# pseudo-terminal that socat links as COM1 in the program's folder; then the program
# (002_part, 004_Ex16 or 005_BinGuess) with stubs/preload.c preloaded, so that Mono's SerialPort
# opens that line and Sleep sleeps; and stops the board when the program ends.
# stubs/start.sh test builds everything and runs the tests, which start the board themselves.
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
[ -f "$stubs/preload.so" ] || gcc -shared -fPIC -o "$stubs/preload.so" "$stubs/preload.c" -ldl
export LD_PRELOAD="$stubs/preload.so"
if [ "$1" = test ]; then
    exec dotnet test "$stubs/../kit.slnx"
fi
ls "$stubs/../$1"/src/bin/Debug/net48/*.exe "$stubs"/board/bin/Debug/net48/Board.exe >/dev/null 2>&1 ||
    dotnet build "$stubs/../kit.slnx"
cd "$stubs/../$1"/src/bin/Debug/net48
readings="${*:2}"
socat pty,link=COM1,raw,echo=0 EXEC:"mono $stubs/board/bin/Debug/net48/Board.exe ${readings//,/\\,}" &
board=$!
trap 'kill $board' EXIT
while [ ! -e COM1 ]; do sleep 0.1; done
mono *.exe
