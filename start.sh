#!/usr/bin/env bash
# Builds and starts the program under Mono, in a virtual X display unless DISPLAY is set.
# Usage: bash start.sh [file to open]
# The Mono host runs under the program's name, so that a second start sees the first one.
set -eu
args=()
for a in "$@"; do args+=("$(realpath -m "$a")"); done
cd "$(dirname "$0")"
dotnet build src/FastImageViewer.vbproj -nologo -v q >/dev/null
BIN=src/bin/Debug/net48
HOST="$(readlink -f "$(command -v mono)")"
cmp -s "$HOST" "$BIN/FastImageViewer" || cp -f "$HOST" "$BIN/FastImageViewer"
export USERPROFILE="${USERPROFILE:-$HOME}" MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
  exec "$BIN/FastImageViewer" "$BIN/FastImageViewer.exe" "${args[@]}"
fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" "$BIN/FastImageViewer" "$BIN/FastImageViewer.exe" "${args[@]}"
