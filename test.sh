#!/usr/bin/env bash
# Builds everything, then runs every test assembly with xunit's console runner under Mono (in Xvfb),
# and ends with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
bash build.sh || exit 1
export MONO_IOMAP=all
# The runner runs from the form's test folder, so that the program's folder (Application.StartupPath)
# holds what ships beside the program (skins/, presets/, inc/).
forms=004_DSTBench/tests/DSTBench.Tests/bin/Debug
cp "$HOME"/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.{console.exe,console.exe.config,abstractions.dll,runner.*.dll} "$forms"/
runner="$forms/xunit.console.exe"
mapfile -t dlls < <(find . -path '*/tests/*/bin/Debug/*.Tests.dll' -o -path '*/tests/bin/Debug/*.Tests.dll' | sort)
rm -rf test-results && mkdir -p test-results
timeout -k 10 1200 xvfb-run -a -s "-screen 0 1920x1080x24" mono "$runner" "${dlls[@]}" -noshadow -nologo -xml test-results/results.xml
code=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("test-results/results.xml").getroot().findall("assembly")
p = sum(int(x.get("passed", 0)) for x in a); f = sum(int(x.get("failed", 0)) + int(x.get("errors", 0)) for x in a)
print(f"{p} passed, {f} failed")
PY
[ -s test-results/results.xml ] || { echo "0 passed, 1 failed"; exit 1; }
exit $code
