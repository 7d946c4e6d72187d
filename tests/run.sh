#!/usr/bin/env bash
# Builds the tests and runs them under Mono with the xunit console runner; the results are also
# written to tests/bin/results.xml.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Tests.vbproj -nologo -v q
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
mono "$runner" bin/Debug/net48/Tests.dll -noshadow -xml bin/results.xml "$@"
