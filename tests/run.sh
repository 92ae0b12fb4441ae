#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Xvfb with a fresh HOME (the
# registry lives there). Ends with the line "N passed, N failed".
set -u
root=$(cd "$(dirname "$0")/.." && pwd)
cd "$root"
dotnet build tests/TorveTix.Tests.vbproj -v q -nologo || exit 1
[ -f stubs/Makefile ] && make -s -C stubs
bash stubs/printer.sh
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
# A larger nursery means fewer collections, so fewer times that fonts are freed beside drawing.
export HOME=$(mktemp -d) MONO_IOMAP=all LD_PRELOAD="$root/stubs/libserialpty.so" MONO_GC_PARAMS=nursery-size=64m
log=$(mktemp)
xvfb-run -a -n $((100 + RANDOM % 5000)) -s "-screen 0 1600x1000x24" mono "$runner" tests/bin/Debug/net48/TorveTix.Tests.dll -parallel none -noshadow "$@" 2>&1 | tee "$log"
line=$(grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*' "$log" | tail -1)
read -r total errors failed skipped <<<"$(echo "$line" | tr -dc '0-9 ' | tr -s ' ')"
if [ -z "$line" ]; then echo "0 passed, 1 failed"; exit 1; fi
echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"
[ $((errors + failed)) -eq 0 ] && [ "$total" -gt 0 ]
