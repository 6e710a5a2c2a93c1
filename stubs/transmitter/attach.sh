#!/usr/bin/env bash
# Attaches a stand-in transmitter of the given kind at /dev/ttyUSB<n> (default 0) until it is
# stopped (Ctrl-C), building the stand-in and the ioctl library (bin/ptyioctl.so) first.
# Usage: bash stubs/transmitter/attach.sh UWTC|UWRTD|UWRH [n]
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
kind=${1:?usage: attach.sh UWTC|UWRTD|UWRH [n]}
port=/dev/ttyUSB${2:-0}

dotnet build "$here/Transmitter.vbproj" -o "$here/bin" >/dev/null
cc -shared -fPIC -o "$here/bin/ptyioctl.so" "$here/ptyioctl.c" -ldl

echo "stand-in $kind transmitter on $port; stop it with Ctrl-C" >&2
exec socat PTY,link="$port",raw,echo=0 EXEC:"mono $here/bin/Transmitter.exe $kind"
