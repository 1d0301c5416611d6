#!/usr/bin/env bash
# Builds Label Tasks and its tests, then runs them with nunit3-console under Mono (needs a display: xvfb-run).
set -eu
cd "$(dirname "$0")/.."
dotnet build tests/LabelTasks.Tests/LabelTasks.Tests.vbproj -c Release -nologo -v q
MONO_IOMAP=all mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
  tests/LabelTasks.Tests/bin/Release/net48/LabelTasks.Tests.exe --noresult --timeout=300000 "$@"
