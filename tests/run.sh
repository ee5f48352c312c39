#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests with the xunit console runner under Mono.
# Needs a display (DISPLAY set, e.g. by Xvfb). Results go to tests/results.xml.
set -eu
cd "$(dirname "$0")"
dotnet build WindowsApplication1.Tests.vbproj -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
cd bin/Debug/net48
rm -f sss1.mdb
mono "$runner" WindowsApplication1.Tests.dll -parallel none -noshadow -xml ../../../results.xml
