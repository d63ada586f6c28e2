#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono and Xvfb.
# Its last line reads 'N passed, N failed'.
cd "$(dirname "$0")/.." || exit 2
dotnet build tests/Calleza.Tests.vbproj -v q --nologo -clp:ErrorsOnly || exit 1
# The stand-ins the tests start: the controller device on a pty (with the shim that lets Mono open it).
dotnet build stubs/controller/controller_stub.vbproj -v q --nologo -clp:ErrorsOnly || exit 1
gcc -shared -fPIC -O2 -o stubs/controller/libserialshim.so stubs/controller/serialshim.c -ldl || exit 1
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
# A folder of the run's own for the tests' files (Mono's file dialog hung on thumbnails of other files in /tmp).
export TMPDIR=$(mktemp -d)
export LD_PRELOAD=$PWD/stubs/controller/libserialshim.so
xvfb-run -a mono "$runner" tests/bin/Debug/net48/Calleza.Tests.dll -noshadow -parallel none | tee /tmp/calleza-tests.log
status=${PIPESTATUS[0]}
summary=$(grep -oP 'Total: \d+, Errors: \d+, Failed: \d+, Skipped: \d+' /tmp/calleza-tests.log | tail -1)
read -r total errors failed skipped <<< "$(echo "$summary" | grep -oP '\d+' | tr '\n' ' ')"
echo "$(( ${total:-0} - ${errors:-0} - ${failed:-0} - ${skipped:-0} )) passed, $(( ${failed:-0} + ${errors:-0} )) failed"
[ "$status" -eq 0 ] && [ -n "$summary" ]
