#!/usr/bin/env bash
# Builds the program, the stand-ins in stubs/ and the tests, then runs the tests
# (under a display: xvfb-run -a ./build.sh). ./build.sh --no-tests only builds.
set -e
cd "$(dirname "$0")"
dotnet build tests/FracRiskTests.vbproj -nologo -v q
for out in src/bin/Debug/net48 tests/bin/Debug/net48; do
    gcc -shared -fPIC -O2 -o "$out/libFracRiskNew_DLL.so" stubs/FracRiskNew_DLL/FracRiskNew_DLL.c -lm
done
[ "$1" = "--no-tests" ] && exit 0
packages=$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')
cd tests/bin/Debug/net48
MONO_IOMAP=all mono "$packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" FracRiskTests.dll --noresult --inprocess "$@"
