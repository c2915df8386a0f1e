#!/bin/bash
# Builds every part into bin/ (and the tests into tests/bin/), then runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q
# Build servers left idle exit later, and one that exits while the updater lists processes stops it.
dotnet build-server shutdown >/dev/null
mkdir -p /etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run
# Without a sound card Mono's SoundPlayer never finishes and keeps a pool thread busy per sound.
[ -e /dev/snd ] || [ -e /etc/asound.conf ] || printf 'pcm.!default { type null }\n' > /etc/asound.conf
# The runner sits beside the tests, so Application.StartupPath is the tests' own program folder.
cp ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/* tests/bin/
MONO_IOMAP=all xvfb-run -a mono tests/bin/xunit.console.exe tests/bin/Tests.dll -noshadow -noappdomain -parallel none
