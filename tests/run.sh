#!/bin/bash
# Builds the programs and the tests, starts the stand-ins (stubs/start.sh) if there are any, and
# runs the tests under a virtual X display (at most 30 minutes, so a modal box left open cannot hang CI). Exits non-zero when a build or a test fails.
set -euo pipefail
cd "$(dirname "$0")/.."

dotnet build tests/Tests.vbproj -nologo -v q

if [ -f stubs/start.sh ]; then
    bash stubs/start.sh
fi
# The printer stand-in (cupsd with a cups-pdf default queue) for the print test.
bash stubs/printer.sh

export MONO_IOMAP=all
# DataViewer's kernel32 stand-in (libkernel32.so beside the exe) is found from xunit's shadow copies too.
export LD_LIBRARY_PATH="$PWD/tests/bin/Debug/net48${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
timeout 1800 xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
    tests/bin/Debug/net48/Tests.dll
