#!/usr/bin/env bash
# Starts the program here: the stand-ins first, then Update.exe under Mono (under Xvfb when there is no display).
set -e
source "$(dirname "$0")/stubs.sh"
dotnet build "$here/src" -c Release -nologo -v q -clp:NoSummary >/dev/null
cd "$here/src/bin/Release/net48"
if [[ -n "$DISPLAY" ]]; then exec mono Update.exe; fi
exec xvfb-run -a -s "-screen 0 1400x900x24" mono Update.exe
