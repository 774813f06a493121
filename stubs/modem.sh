#!/usr/bin/env bash
# The modem's plain stand-in, part 2. Builds modemctl.so beside this script when needed; given a path, starts a
# pty pair whose one end is linked at that path (the card's ComPort) and prints each line that the card writes,
# as it arrives at the other end (the modem's side). It answers nothing: the card reads no reply.
# Usage: bash stubs/modem.sh [PORT]; start the card's program with LD_PRELOAD=stubs/modemctl.so (a full path).
set -eu
here=$(cd "$(dirname "$0")" && pwd)
[ "$here/modemctl.so" -nt "$here/modemctl.c" ] || gcc -shared -fPIC -o "$here/modemctl.so" "$here/modemctl.c" -ldl
[ -z "${1:-}" ] || exec socat -u "pty,raw,echo=0,link=$1" STDOUT
