#!/bin/bash
# Builds DralaRio and runs its tests under Mono, on a fresh test database of the private MariaDB
# server and, without a screen, on an Xvfb display of its own.
set -e
cd "$(dirname "$0")"
dotnet build tests/DralaRio.Tests.vbproj -c Release -v q -nologo
export DRALARIO_DB="$(db/server.sh dralario_test fresh)"
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
  Xvfb :77 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb' EXIT
  export DISPLAY=:77
  sleep 1
fi
# The dashboard's print settings need a printer queue (Mono checks it); a placeholder queue on
# this machine's own print server is added when there is none. Nothing is ever sent to it.
if ! lpstat -d 2>/dev/null | grep -q ':'; then
  pgrep -x cupsd >/dev/null || cupsd
  sleep 1
  lpadmin -p DralaRio -E -v ipp://localhost/printers/none && lpadmin -d DralaRio
fi
runner="$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)"
mono "$runner/xunit.console.exe" tests/bin/Release/net48/DralaRio.Tests.dll -noshadow "$@"
