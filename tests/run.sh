#!/usr/bin/env bash
# Builds MyTask with its stand-ins and the tests, then runs the tests under Mono and Xvfb with a
# fresh HOME (Mono keeps HKEY_CURRENT_USER under ~/.mono/registry). Arguments pick tests by name.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q
out=tests/bin/Debug/net48
cp "$out/tskill.exe" /tskill.exe
# A form that hangs ends the run instead of holding it.
HOME=$(mktemp -d) MONO_IOMAP=all timeout 1800 xvfb-run -a -s "-screen 0 1024x768x24" mono "$out/MyTask.Tests.exe" "$@"
