#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, starts the stand-ins, and runs the tests under Mono.
set -e
cd "$(dirname "$0")/.."
dotnet build -v q -nologo src/ZALVORIO.vbproj
for p in stubs/*/*.vbproj; do dotnet build -v q -nologo "$p"; done
dotnet build -v q -nologo tests/ZALVORIO.Tests/ZALVORIO.Tests.vbproj
bash stubs/start.sh
export MONO_IOMAP=all LANG=es_ES.UTF-8
# Under Mono the program's settings come from the runner's own config: a copy of the runner
# takes src/app.config as its xunit.console.exe.config, so the tests talk to the stand-ins.
RUNNER=$(mktemp -d)
cp -r ${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/. "$RUNNER"
cp src/app.config "$RUNNER/xunit.console.exe.config"
mono "$RUNNER/xunit.console.exe" tests/ZALVORIO.Tests/bin/Debug/net48/ZALVORIO.Tests.dll -noappdomain -parallel none "$@"
