#!/bin/bash
# Builds the programs and the tests, starts the stand-ins (stubs/start.sh) if there are any, and
# runs the tests under a virtual X display. Exits non-zero when a build or a test fails.
set -euo pipefail
cd "$(dirname "$0")/.."

dotnet build tests/Tests.vbproj -nologo -v q

if [ -f stubs/start.sh ]; then
    bash stubs/start.sh
fi

export MONO_IOMAP=all
xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe \
    tests/bin/Debug/net48/Tests.dll
