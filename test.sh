#!/usr/bin/env bash
# Builds everything and runs all tests under Mono on a display; ends with "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/GARMEREX.HandicapAllocation.Tests.vbproj -nologo -v q -clp:"ErrorsOnly;NoSummary"
dotnet build 001_GARMEREXCALSAVIAControls/example/ScorecardExample.vbproj -nologo -v q -clp:"ErrorsOnly;NoSummary"
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb 2>/dev/null || true' EXIT
  export DISPLAY=:99
  sleep 1
fi
work=$(mktemp -d)
export XDG_CONFIG_HOME="$work/config" MONO_REGISTRY_PATH="$work/registry" MONO_IOMAP=all
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
rc=0
mono "$packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe" \
  tests/bin/Debug/net48/GARMEREX.HandicapAllocation.Tests.dll -noshadow -xml "$work/results.xml" || rc=$?
passed=$(grep -o 'passed="[0-9]*"' "$work/results.xml" | head -1 | grep -o '[0-9]*' || echo 0)
failed=$(grep -o 'failed="[0-9]*"' "$work/results.xml" | head -1 | grep -o '[0-9]*' || echo 0)
echo "$passed passed, $failed failed"
exit $rc
