#!/usr/bin/env bash
# Builds the program and its tests and runs the tests under Xvfb. The update server's stand-in
# is reached through http_proxy, given to Mono alone (NuGet's restore would take it too); the
# tests start it, and the SMTP server, themselves.
set -e
cd "$(dirname "$0")/.."
bash scripts/setup.sh
export LANG=en_US.UTF-8 MONO_IOMAP=all
dotnet build tests/Daldania.Tests.vbproj -nologo -v q
http_proxy=http://127.0.0.1:8765 timeout 1800 xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    tests/bin/Debug/net48/Daldania.Tests.dll -parallel none
