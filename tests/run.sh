#!/usr/bin/env bash
# Builds the program and its tests, then runs them with NUnit's console runner under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/MainTests.vbproj -nologo -v q
export MONO_IOMAP=all
timeout 1800 xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
  tests/bin/Debug/net48/MainTests.dll --noresult --inprocess
