#!/usr/bin/env bash
# Builds everything, then runs each test assembly with xunit's console runner under Mono (in Xvfb),
# and ends with the line "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
bash build.sh || exit 1
export MONO_IOMAP=all
# Each assembly runs in its own process from its own folder, with no test app domain: the program's
# folder (Application.StartupPath) then holds what ships beside it (skins/, presets/, inc/), and Mono
# never unloads a domain (an unload can hang when a timer thread is aborted in it).
mapfile -t dlls < <(find . -path '*/tests/*bin/Debug/*.Tests.dll' | sort)
rm -rf test-results && mkdir -p test-results
code=0
for dll in "${dlls[@]}"; do
  dir=$(dirname "$dll"); name=$(basename "$dll" .dll)
  cp "$HOME"/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.{console.exe,console.exe.config,abstractions.dll,runner.*.dll} "$dir"/
  # -verbose names each test as it starts; a run past its time gets SIGQUIT, on which Mono prints its threads' stacks.
  (cd "$dir" && xvfb-run -a -s "-screen 0 1920x1080x24" timeout -s QUIT -k 10 900 mono xunit.console.exe "$name.dll" -noshadow -nologo -noappdomain -verbose -xml "$OLDPWD/test-results/$name.xml") || code=1
done
python3 - "${#dlls[@]}" <<'PY'
import sys, glob, xml.etree.ElementTree as ET
a = [x for f in glob.glob("test-results/*.xml") for x in ET.parse(f).getroot().findall("assembly")]
p = sum(int(x.get("passed", 0)) for x in a); f = sum(int(x.get("failed", 0)) + int(x.get("errors", 0)) for x in a)
f += int(sys.argv[1]) - len(a)  # an assembly that left no results counts as failed
print(f"{p} passed, {f} failed")
PY
exit $code
