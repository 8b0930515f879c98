#!/usr/bin/env bash
# Builds everything and runs all tests under Mono with Xvfb, in a temp HOME (its own registry).
# Ends with the line "N passed, N failed"; a run that hangs is ended after 20 minutes and fails.
# The Firebird server must run (see .ci/run).
set -uo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
cd "$top"
dotnet build MyFreeArchiv.slnx -nologo -v q -clp:ErrorsOnly || exit 1
heim=$(mktemp -d /tmp/mfa-home.XXXX)
runner=$(find ~/.nuget/packages/xunit.runner.console/2.9.3 -name xunit.console.exe -path '*net472*' | head -1)
export HOME=$heim USERPROFILE=$heim MONO_IOMAP=all LANG=de_DE.UTF-8
xvfb-run -a -s "-screen 0 1920x1200x24" timeout 1200 mono "$runner" tests/MyFreeArchiv.Tests/bin/MyFreeArchiv.Tests.dll -noshadow -xml "$heim/ergebnis.xml" "$@"
status=$?
if [ -f "$heim/ergebnis.xml" ]; then
  python3 - "$heim/ergebnis.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
r = ET.parse(sys.argv[1]).getroot()
p = sum(int(a.get("passed", 0)) for a in r.iter("assembly"))
f = sum(int(a.get("failed", 0)) + int(a.get("errors", 0)) for a in r.iter("assembly"))
print(f"{p} passed, {f} failed")
PY
else
  echo "0 passed, 1 failed"
fi
exit $status
