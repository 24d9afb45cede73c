#!/usr/bin/env bash
# Builds the program and its tests and runs them under Mono in a virtual X display, with a fresh
# home folder (registry, type list) for each run.
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/FastImageViewer.Tests.vbproj -nologo -v q
RUNNER="$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export HOME="$(mktemp -d)" MONO_IOMAP=all
export USERPROFILE="$HOME"
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" tests/bin/Debug/net48/FastImageViewer.Tests.dll -noshadow -noappdomain "$@"
