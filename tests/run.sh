#!/usr/bin/env bash
# Builds 001_IxvaZa, 002_QuavoTra (with stubs/) and the tests, then runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -c Release -nologo -v q
export MONO_IOMAP=all LANG=de_DE.UTF-8 LC_ALL=de_DE.UTF-8
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe
xvfb-run -a mono "$RUNNER" tests/bin/Release/net48/Tests.dll -parallel none "$@"
