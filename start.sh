#!/usr/bin/env bash
# Builds and starts MyTask under Mono, under Xvfb when there is no display. Arguments go to
# MyTask.exe: Rest, SessionEvent, USBEvent, or <TaskName> <FilePath> [auto|manual].
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/App.vbproj -nologo -v q >&2
out=src/bin/Debug/net48
cp "$out/tskill.exe" /tskill.exe
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono "$out/MyTask.exe" "$@"; fi
exec xvfb-run -a -s "-screen 0 1024x768x24" mono "$out/MyTask.exe" "$@"
