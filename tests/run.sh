#!/usr/bin/env bash
# Builds 001_IxvaZa, 002_QuavoTra (with stubs/) and the tests, then runs the tests under Mono.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Tests.vbproj -c Release -nologo -v q
RUNNER=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48)/xunit.console.exe
export MONO_IOMAP=all LANG=de_DE.UTF-8
# a fresh home for the settings (user.config) and the Desktop folder InstalliereDlls writes to
export HOME=$(mktemp -d); mkdir -p "$HOME/Desktop"
xvfb-run -a mono "$RUNNER" tests/bin/Release/net48/Tests.dll -parallel none "$@"
