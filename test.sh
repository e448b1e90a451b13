#!/bin/sh
# Builds Tikz-Baum and its tests and runs them under Mono from the tests' output folder.
# Needs a display: xvfb-run -a ./test.sh
set -e
cd "$(dirname "$0")"
dotnet build tests/TikzBaum.Tests -nologo -v q
cd tests/TikzBaum.Tests/bin/Debug/net48
MONO_IOMAP=all mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" TikzBaum.Tests.dll -noshadow
