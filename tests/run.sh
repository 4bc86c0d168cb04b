#!/usr/bin/env bash
# Builds the program and its tests, runs the tests under Mono and Xvfb, and prints the totals as
# "N passed, N failed". Exits non-zero when the build or a test fails.
set -uo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/TRCPlus.Tests/TRCPlus.Tests.vbproj -c Release -nologo -v q || exit 1
export MONO_IOMAP=all
export PATH="$PWD/stubs:$PATH"
XDG_CONFIG_HOME=$(mktemp -d)
export XDG_CONFIG_HOME
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
xml="$XDG_CONFIG_HOME/results.xml"
xvfb-run -a -s "-screen 0 1400x1000x24" mono "$runner" tests/TRCPlus.Tests/bin/Release/net48/TRCPlus.Tests.dll -parallel none -noshadow -xml "$xml"
rc=$?
if [ -f "$xml" ]; then
  python3 - "$xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().findall("assembly")
print(f"{sum(int(x.get('passed')) for x in a)} passed, {sum(int(x.get('failed')) + int(x.get('errors', 0)) for x in a)} failed")
PY
else
  echo "0 passed, 1 failed"
  rc=1
fi
exit $rc
