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
# The results come from the runner's XML: Mono may abort a thread, or hang, at exit after the
# summary, so the runner's exit code is not the verdict, and a runner still there 20 s after its
# results are written is ended.
XML="$RUNNER/results.xml"
mono "$RUNNER/xunit.console.exe" tests/ZALVORIO.Tests/bin/Debug/net48/ZALVORIO.Tests.dll -noappdomain -parallel none -xml "$XML" "$@" &
PID=$!
for i in $(seq 1800); do
  kill -0 $PID 2>/dev/null || break
  if grep -qs '</assemblies>' "$XML"; then sleep 20; kill -9 $PID 2>/dev/null || true; break; fi
  sleep 2
done
wait $PID 2>/dev/null || true
python3 - "$XML" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse(sys.argv[1]).getroot().find('assembly')
    passed, failed = int(a.get('passed')), int(a.get('failed')) + int(a.get('errors'))
except Exception:
    passed, failed = 0, 1
print('%d passed, %d failed' % (passed, failed))
sys.exit(1 if failed or not passed else 0)
PY
