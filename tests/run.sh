#!/usr/bin/env bash
# Builds the program, the update stand-in server and the tests, then runs the tests under Mono and Xvfb,
# each run in its own temporary working folder and registry folder.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/UpdateServer/UpdateServer.vbproj -c Release -nologo -v q
dotnet build tests/TripTotal.Tests.vbproj -c Release -nologo -v q
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48)
work=$(mktemp -d)
mkdir -p "$work/registry"
run() {
  ( cd "$work" && MONO_IOMAP=all MONO_REGISTRY_PATH="$work/registry" \
    timeout 2400 xvfb-run -a mono "$runner/xunit.console.exe" "$OLDPWD/tests/bin/Release/net48/TripTotal.Tests.dll" \
    -parallel none -noshadow -xml "$work/results.xml" )
}
status=0
run || status=$?
# Mono at times times out finalizing the test domain after the last test, before the results are
# written; then the run is made once more.
if [ ! -f "$work/results.xml" ]; then
  echo "no results were written (the runner died after the tests); running them once more"
  status=0
  run || status=$?
fi
if [ -f "$work/results.xml" ]; then
  python3 - "$work/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
fi
rm -rf "$work"
exit $status
