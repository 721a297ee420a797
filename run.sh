#!/usr/bin/env bash
# Builds what is missing and starts TLS1006 on the laser stand-in of stubs/.
#   bash run.sh        starts the program; the stand-in answers on $TLS1006_PORT (default /dev/ttyUSB9)
#   bash run.sh test   builds and runs all the tests, which start a stand-in of their own
set -euo pipefail
cd "$(dirname "$0")"
export TLS1006_PORT="${TLS1006_PORT:-/dev/ttyUSB9}"
mkdir -p stubs/bin
gcc -shared -fPIC -O2 -o stubs/bin/ptyserial.so stubs/ptyserial.c -ldl
preload="$PWD/stubs/bin/ptyserial.so"
if [ "${1:-}" = test ]; then
    exec dotnet test tests -e LD_PRELOAD="$preload"
fi
dotnet build src/TLS1006.vbproj -nologo -v q
dotnet build stubs/Laser/Laser.vbproj -nologo -v q
socat pty,raw,echo=0,link="$TLS1006_PORT" EXEC:"mono $PWD/stubs/Laser/bin/Debug/net48/Laser.exe" &
trap 'kill $! 2>/dev/null' EXIT
for _ in $(seq 100); do [ -e "$TLS1006_PORT" ] && break; sleep 0.1; done
LD_PRELOAD="$preload" mono src/bin/Debug/net48/TLS1006.exe
