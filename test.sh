#!/bin/bash
# Starts the site and its database (start.sh), builds the tests and runs them under Mono.
set -e
cd "$(dirname "$0")"
./start.sh
dotnet build tests/Tests.vbproj -nologo -v q
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/Tests.dll
