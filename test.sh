#!/usr/bin/env bash
# Installs what is missing, builds everything and runs all tests; fails when any test fails.
set -eu -o pipefail
cd "$(dirname "$0")"
. .ci/setup
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
status=0
mono "$runner" 002_nsoftware/tests/bin/Debug/net48/nsoftware.Tests.dll || status=1
xvfb-run -a mono "$runner" 001_dataSync/tests/bin/Debug/net48/dataSync.Tests.dll || status=1
exit $status
