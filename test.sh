#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono on a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/PribeNia.Tests -nologo -v quiet
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/PribeNia.Tests/bin/Debug/net48/PribeNia.Tests.dll
