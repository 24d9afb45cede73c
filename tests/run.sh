#!/usr/bin/env bash
# Builds the program and its tests and runs them under Mono in a virtual X display, with a fresh
# home folder (registry, type list) for each run; ends with the line "N passed, N failed".
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/FastImageViewer.Tests.vbproj -nologo -v q
RUNNER="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export HOME="$(mktemp -d)" MONO_IOMAP=all
export USERPROFILE="$HOME"
status=0
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" tests/bin/Debug/net48/FastImageViewer.Tests.dll \
  -noshadow -noappdomain "$@" | tee "$HOME/ausgabe.txt" || status=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' "$HOME/ausgabe.txt" |
  awk '{ printf "%d passed, %d failed\n", $1 - $2 - $3, $2 + $3 }'
exit $status
