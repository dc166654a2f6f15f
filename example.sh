#!/bin/bash
# Builds what is needed and starts the example under Mono, on the display in DISPLAY or under Xvfb.
# Its argument, if any, is the project folder.
set -e
cd "$(dirname "$0")"
. ./build.sh > /dev/null
EXE="$ROOT/example/bin/Debug/net48/SelreBex.Example.exe"
if [ -n "$DISPLAY" ]; then exec mono "$EXE" "$@"; else exec xvfb-run -a mono "$EXE" "$@"; fi
