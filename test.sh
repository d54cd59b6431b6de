#!/usr/bin/env bash
# Builds the site and the tests, restarts the site on freshly seeded data (start.sh) and runs all
# the tests against it with xunit's console runner under Mono. Arguments go to the runner.
set -euo pipefail
cd "$(dirname "$0")"
RESEED=1 ./start.sh
dotnet build tests/Tests.vbproj -c Release -nologo -v q -clp:"ErrorsOnly;NoSummary"
RUNNER=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
mono "$RUNNER" tests/bin/Release/net48/Tests.dll -noshadow "$@"
