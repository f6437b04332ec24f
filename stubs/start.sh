#!/bin/sh
# Start command: prepares a fresh stand-in game under a new temp HOME (GameStandIn), starts the update server
# stand-in when it is built, then starts the program from its build folder with Mono (under xvfb-run without a display),
# with the explorer.exe stand-in on the PATH.
set -e
TempStubs=$(cd "$(dirname "$0")" && pwd)
TempHome=$(mktemp -d)
echo "Stand-in HOME: $TempHome"
mono "$TempStubs/GameStandIn/bin/Debug/net48/GameStandIn.exe" "$TempHome"
TempServer="$TempStubs/UpdateServer/bin/Debug/net48/UpdateServer.exe"
if [ -f "$TempServer" ]; then
    mono "$TempServer" &
    TempServerId=$!
    trap 'kill $TempServerId' EXIT
fi
cd "$TempStubs/.."
TempRun=""
if [ -z "$DISPLAY" ]; then TempRun="xvfb-run -a"; fi
$TempRun env MONO_IOMAP=all HOME="$TempHome" PATH="$TempStubs/Explorer:$PATH" mono src/bin/Debug/net48/LordeTra.exe
