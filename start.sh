#!/usr/bin/env bash
# Builds and starts CalsaVel under Mono, on its own Xvfb where no display is set, in the folder
# run/ (where it keeps Settings.sls, TMP and its other files). stubs/bin is put first on PATH, so
# addresses the program opens go to the browser stand-in (stubs/xdg-open).
set -e
cd "$(dirname "$0")"
dotnet build src/CalsaVel.vbproj -nologo -v q
if [ -z "$DISPLAY" ]; then
  Xvfb :98 -screen 0 1600x1000x24 >/dev/null 2>&1 &
  XVFB=$!; trap 'kill $XVFB' EXIT; export DISPLAY=:98; sleep 1
fi
mkdir -p run && cd run
PATH="$PWD/../stubs/bin:$PATH" MONO_IOMAP=all mono ../src/bin/Debug/net48/CalsaVel.exe "$@"
