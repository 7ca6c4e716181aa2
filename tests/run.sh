#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, starts the stand-ins, and runs the tests under Mono.
set -e
cd "$(dirname "$0")/.."
dotnet build -v q -nologo src/ZALVORIO.vbproj
for p in stubs/*/*.vbproj; do dotnet build -v q -nologo "$p"; done
dotnet build -v q -nologo tests/ZALVORIO.Tests/ZALVORIO.Tests.vbproj
bash stubs/start.sh
export MONO_IOMAP=all LANG=es_ES.UTF-8
RUNNER=$(ls ${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
mono "$RUNNER" tests/ZALVORIO.Tests/bin/Debug/net48/ZALVORIO.Tests.dll -parallel none "$@"
