#!/usr/bin/env bash
# Builds every project of the suite (and the native stand-ins of stubs/), then runs all tests
# under Mono inside Xvfb. The last line printed is 'N passed, N failed'.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build Suite.sln -nologo -v q -clp:ErrorsOnly || { echo "0 passed, 1 failed"; exit 1; }
packages="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
runner="$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
mkdir -p TestResults
xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" mono "$runner" tests/bin/Debug/Tests.dll -noshadow -xml TestResults/results.xml
python3 - <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    a = ET.parse("TestResults/results.xml").getroot().find("assembly")
    passed, failed = int(a.get("passed")), int(a.get("failed")) + int(a.get("errors", "0"))
except Exception:
    passed, failed = 0, 1
print(f"{passed} passed, {failed} failed")
sys.exit(1 if failed or not passed else 0)
PY
