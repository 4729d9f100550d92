#!/usr/bin/env bash
# Starts the Selvania Graphing Calculator under Mono, with the user32 stand-in from stubs/.
cd "$(dirname "$0")" && source ./setup.sh || exit 1
dotnet build -v q --nologo PridaTor/src >/dev/null || exit 1
exec mono PridaTor/src/bin/Debug/net48/PridaTor.exe
