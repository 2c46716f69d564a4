#!/usr/bin/env bash
# Builds everything and runs the tests (PostgreSQL on 127.0.0.1 is started by stubs/db.sh).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
bash stubs/db.sh garlaren >/dev/null
dotnet build -nologo -v q tests/GarlaRen.Tests.vbproj
dotnet build -nologo -v q stubs/Host/Host.vbproj
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
rm -f tests/bin/results.xml
set +e
timeout 1500 xvfb-run -a -s "-screen 0 1600x1000x24" mono "$RUNNER" tests/bin/Debug/GarlaRen.Tests.dll -parallel none -noshadow -xml tests/bin/results.xml
rc=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('tests/bin/results.xml').getroot().find('assembly')
print('%s passed, %s failed' % (a.get('passed'), int(a.get('failed')) + int(a.get('errors', 0))))
PY
exit $rc
