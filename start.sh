#!/usr/bin/env bash
# Builds the program and starts it from its build output folder, at its activation check.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
dotnet build "$root/src/TorveTix.vbproj" -v q -nologo
bash "$root/stubs/printer.sh"
if [ -z "${DISPLAY:-}" ]; then exec xvfb-run -a -s "-screen 0 1600x1000x24" "$0" "$@"; fi
cd "$root/src/bin/Debug/net48"
MONO_IOMAP=all exec mono TorveTix.exe
