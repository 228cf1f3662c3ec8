#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests under Mono on a display
# (its own Xvfb where none is set), with a new empty registry: a machine that never ran the program.
set -eo pipefail
cd "$(dirname "$0")"
dotnet build tests/CalsaVel.Tests.vbproj -nologo -v q
dotnet build stubs/ReachEd/ReachEd.vbproj -nologo -v q
if [ -z "$DISPLAY" ]; then
  Xvfb :97 -screen 0 1600x1000x24 >/dev/null 2>&1 &
  XVFB=$!; trap 'kill $XVFB' EXIT; export DISPLAY=:97; sleep 1
fi
export MONO_IOMAP=all MONO_REGISTRY_PATH="$(mktemp -d)" CALSAVEL_OPENED="$(mktemp)"
# Addresses and files the program opens go to the browser stand-in, which records them
export PATH="$PWD/stubs/bin:$PATH"
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  tests/bin/Debug/net48/CalsaVel.Tests.dll -noshadow -noappdomain "$@" | tee /tmp/calsavel-tests.log || true
# The result is xunit's summary (Mono may still stumble on WinForms finalizers after it), and the
# plain closing line 'P passed, F failed'
read -r t e f s < <(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/calsavel-tests.log | tail -1) || true
[ -n "$t" ] || { echo "0 passed, 1 failed"; exit 1; }
echo "$((t - f - s)) passed, $((f + e)) failed"
[ "$((f + e))" -eq 0 ]
