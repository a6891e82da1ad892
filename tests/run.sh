#!/usr/bin/env bash
# Builds the solution and runs the tests under Mono; prints "N passed, N failed" at the end.
set -euo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build StudyBuddy.sln -nologo -v q
# The tests project copies the runner beside the tests: Application.StartupPath is the runner's folder.
runner=xunit.console.exe
out=tests/bin/Debug/net48
rc=0
( cd "$out" && xvfb-run -a mono "$runner" StudyBuddy.Tests.dll -xml results.xml -parallel none ) || rc=$?
python3 - "$out/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find("assembly")
print(f"tests: {a.get('passed')} passed, {int(a.get('failed')) + int(a.get('errors'))} failed, {a.get('skipped')} skipped")
PY
exit $rc
