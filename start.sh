#!/usr/bin/env bash
# Starts the bench service stand-in on this machine, then DSTBench under Mono (in Xvfb when there is no display).
set -euo pipefail
cd "$(dirname "$0")"
[ -f DSTBench/src/bin/Debug/DSTBench.exe ] || bash build.sh
export MONO_IOMAP=all
mono stubs/BenchService/bin/Debug/BenchService.exe & service=$!
trap 'kill $service 2>/dev/null' EXIT
if [ -n "${DISPLAY:-}" ]; then run=(); else run=(xvfb-run -a -s "-screen 0 1600x1000x24"); fi
"${run[@]}" mono DSTBench/src/bin/Debug/DSTBench.exe
