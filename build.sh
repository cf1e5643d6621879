#!/usr/bin/env bash
# Builds every part (and the stand-ins in stubs/) with the dotnet SDK for net48.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build DSTBench.slnx -nologo -v quiet -clp:"NoSummary;ErrorsOnly" "$@"
