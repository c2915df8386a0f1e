#!/bin/bash
# Builds every part into bin/ (and the tests into tests/bin/), then runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q
mkdir -p /etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run
MONO_IOMAP=all xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe tests/bin/Tests.dll -noshadow -parallel none
