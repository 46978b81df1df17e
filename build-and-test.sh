#!/usr/bin/env bash
# Builds every project of the solution and runs the tests under Mono (xvfb-run gives the windows a screen).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Collections.sln -c Release -nologo -v q
export MONO_IOMAP=all LANG=en_US.UTF-8
xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Release/Tests.dll -noshadow -verbose
