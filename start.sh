#!/usr/bin/env bash
# Starts MT2626 (building it first if needed) with its stand-ins running; arguments go to the
# program (the first comma field chooses the period). Without a DISPLAY it runs under Xvfb.
set -e
cd "$(dirname "$0")"
bash deps.sh
bash stubs/db.sh
bash stubs/printer.sh
exe=src/bin/Debug/net48/MT2626.exe
if [ ! -f "$exe" ] || [ -n "$(find src stubs/AxMSChart20Lib -path '*/bin' -prune -o -path '*/obj' -prune -o -type f -newer "$exe" -print | head -1)" ]; then
  dotnet build src/MT2626.vbproj
fi
export MONO_IOMAP=all MONO_WINFORMS_XIM_STYLE=disabled
cd src/bin/Debug/net48
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono MT2626.exe "$@"
fi
exec mono MT2626.exe "$@"
