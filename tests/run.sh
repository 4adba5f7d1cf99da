#!/usr/bin/env bash
# Builds CAT-F and its tests, starts the stand-ins from stubs/ and runs the tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")/.."
stubs/setup.sh
dotnet build tests -nologo -v q
cd tests/bin/Debug/net48
MONO_IOMAP=all xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" CATF.Tests.dll -parallel none
