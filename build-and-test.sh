#!/usr/bin/env bash
# Builds every part (Desktop.slnx) and runs all test assemblies under Mono and Xvfb.
# Ends with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
dotnet build Desktop.slnx -nologo -v q -clp:ErrorsOnly || exit 1
# The order service stand-in, fresh from its seed data for each run.
stubs/OrderService/service.sh stop
stubs/OrderService/service.sh start || exit 1
stubs/chrony/chrony.sh start || exit 1
trap "stubs/OrderService/service.sh stop; stubs/chrony/chrony.sh stop" EXIT
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
PKGS=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
RUNNER="$PKGS/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
RESULTS=tests/bin/results.xml
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" tests/bin/*/*.Tests.dll -parallel none -xml "$RESULTS"
RC=$?
python3 - "$RESULTS" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    asms = ET.parse(sys.argv[1]).getroot().findall('assembly')
except Exception:
    asms = []
passed = sum(int(a.get('passed', 0)) for a in asms)
failed = sum(int(a.get('failed', 0)) + int(a.get('errors', 0)) for a in asms)
print(f"{passed} passed, {failed} failed")
PY
exit $RC
