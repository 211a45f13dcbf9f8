#!/bin/bash
# Starts DralaRio: builds it, starts the private MariaDB server (loading db/ on its first start)
# and runs the program under Mono. Without a screen, set DISPLAY to an Xvfb display first.
set -e
cd "$(dirname "$0")"
dotnet build src/DralaRio.vbproj -c Release -v q -nologo
export DRALARIO_DB="$(db/server.sh dralario)"
export MONO_IOMAP=all
stubs/printer.sh
exec mono src/bin/Release/net48/DralaRio.exe "$@"
