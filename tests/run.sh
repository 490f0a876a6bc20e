#!/bin/sh
# Builds the program, the stand-ins and the tests, then runs the tests as README says: inside a
# network namespace that has only loopback, under a virtual display (waited for, up to 10 s).
set -e
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -nologo -v q -clp:ErrorsOnly
gcc -shared -fPIC -o stubs/ptyshim.so stubs/ptyshim.c -ldl
cd tests
exec unshare -n sh -c "ip link set lo up; MONO_IOMAP=all LD_PRELOAD=$PWD/../stubs/ptyshim.so xvfb-run -a -s '-screen 0 1024x768x24' sh -c 'for i in \$(seq 50); do xdpyinfo >/dev/null 2>&1 && break; sleep 0.2; done; exec mono --debug $HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe bin/Debug/net48/Tests.dll -noshadow -appdomains denied $*'"
