#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono on a virtual display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/elveTec.Tests.vbproj -c Release -nologo -v q
export MONO_IOMAP=all
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
result=$(mktemp)
# Mono's file dialogs open on ~/Desktop, or on a last folder kept in ~/.mono: a fresh home with a
# Desktop keeps the tests from depending on the machine or on earlier runs.
home=$(mktemp -d)
mkdir "$home/Desktop"
rc=0
HOME="$home" timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" tests/bin/Release/net48/elveTec.Tests.dll \
  -parallel none -noshadow -xml "$result" "$@" || rc=$?
python3 - "$result" <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse(sys.argv[1]).getroot().find('assembly')
print(f"{a.get('passed')} passed, {a.get('failed')} failed, {a.get('skipped')} skipped")
PY
rm -rf "$result" "$home"
exit $rc
