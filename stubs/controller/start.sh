#!/usr/bin/env bash
# Stand-in for the CNC controller (not part of the program). Builds the stand-in and the serial
# shim if needed, then serves the controller protocol on a pseudo-terminal linked as
# ${1:-/dev/ttyUSB9} (a name Mono's SerialPort.GetPortNames lists) and /tmp/ttyCNC0.
# Start the program with LD_PRELOAD="$(pwd)/stubs/controller/libserialshim.so" so that Mono can
# open the pty (see serialshim.c).
cd "$(dirname "$0")" || exit 2
[ -f libserialshim.so ] || gcc -shared -fPIC -O2 -o libserialshim.so serialshim.c -ldl || exit 1
[ -f bin/Debug/net48/controller_stub.exe ] || dotnet build controller_stub.vbproj -v q --nologo -clp:ErrorsOnly || exit 1
exec mono bin/Debug/net48/controller_stub.exe "${1:-/dev/ttyUSB9}"
