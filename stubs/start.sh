#!/bin/bash
# Starts the program against the stand-in hub (HubStub) on a socat pty pair in a temporary folder:
# the program sees <folder>/ttyUSB0 in its port list, the hub holds <folder>/hub. The first
# argument is the hub's 12-byte ID in hex. Stops what it started when the program ends.
set -e
cd "$(dirname "$0")/.."
ID=${1:-0123456789ABCDEF01234567}
dotnet build -v q -nologo src >/dev/null
dotnet build -v q -nologo stubs/HubStub >/dev/null
DIR=$(mktemp -d)
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$DIR"' EXIT
socat pty,raw,echo=0,link="$DIR/ttyUSB0" pty,raw,echo=0,link="$DIR/hub" &
while [ ! -e "$DIR/hub" ] || [ ! -e "$DIR/ttyUSB0" ]; do sleep 0.1; done
mono stubs/HubStub/bin/Debug/net48/HubStub.exe "$DIR/hub" "$ID" &
if [ -z "$DISPLAY" ]; then RUN="xvfb-run -a"; fi
HUB485_DEV="$DIR" $RUN mono src/bin/Debug/net48/HUB485.exe
