#!/bin/bash
# Builds DralaRio and runs its tests under Mono, on a fresh test database of the private MariaDB
# server and, without a screen, on an Xvfb display of its own.
set -e
cd "$(dirname "$0")"
dotnet build tests/DralaRio.Tests.vbproj -c Release -v q -nologo
export DRALARIO_DB="$(db/server.sh dralario_test fresh)"
export MONO_IOMAP=all
if [ -z "$DISPLAY" ]; then
  Xvfb -displayfd 3 -screen 0 1280x1024x24 3>.data/display 2>/dev/null &
  xvfb=$!
  trap 'kill $xvfb' EXIT
  for i in $(seq 30); do [ -s .data/display ] && break; sleep 1; done
  export DISPLAY=":$(cat .data/display)"
fi
stubs/printer.sh
packages="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')"
runner="${packages%/}/xunit.runner.console/2.9.3/tools/net48"
rc=0
mono "$runner/xunit.console.exe" tests/bin/Release/net48/DralaRio.Tests.dll -noshadow -xml .data/results.xml "$@" || rc=$?
count() { grep -o "<assembly [^>]*" .data/results.xml | grep -o " $1=\"[0-9]*" | grep -o "[0-9]*$"; }
echo "$(count passed) passed, $(count failed) failed"
exit $rc
