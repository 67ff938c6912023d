#!/bin/bash
# Starts the site (start.sh, which builds it), builds the tests and runs them against the site under Mono.
set -e
cd "$(dirname "$0")"
. ./start.sh
dotnet build tests/Tests.vbproj
mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Tests.dll
