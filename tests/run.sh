#!/usr/bin/env bash
# Builds the solution with its tests and runs every test assembly under mono (in Xvfb, since
# forms are created). Ends with the line "N passed, N failed"; exits 1 when a test fails.
set -uo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build TaxReturn.sln -nologo -v:q -clp:ErrorsOnly || exit 1
# The stand-in services (stubs/) for the e-file tests, and the PDF reader stand-in on PATH.
export STUBS_RUN=$(mktemp -d) PATH="$PWD/stubs/bin:$PATH"
trap 'sh stubs/stop-services.sh; rm -rf "$STUBS_RUN"' EXIT
sh stubs/start-services.sh || exit 1
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe 2>/dev/null)
rm -rf out/tests && mkdir -p out/tests
status=0
for proj in tests/*/*.*proj; do
  [ -e "$proj" ] || continue
  name=$(basename "${proj%.*}")
  if [ -n "${BUILD_OUT:-}" ]; then dll=$BUILD_OUT/$name/bin/Debug/net48/$name.dll
  else dll=$(dirname "$proj")/bin/Debug/net48/$name.dll; fi
  xvfb-run -a mono "$runner" "$dll" -noshadow -xml "out/tests/$name.xml" || status=1
done
python3 - <<'PY'
import glob, xml.etree.ElementTree as ET
p = f = 0
for x in glob.glob('out/tests/*.xml'):
    for a in ET.parse(x).getroot().iter('assembly'):
        p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0))
print(f'{p} passed, {f} failed')
PY
exit $status
