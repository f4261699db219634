#!/usr/bin/env bash
# Builds everything and runs all tests under Mono on a display; ends with "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/GARMEREX.HandicapAllocation.Tests.vbproj -nologo -v q -clp:"ErrorsOnly;NoSummary"
dotnet build GARMEREXCALSAVIAControls/example/ScorecardExample.vbproj -nologo -v q -clp:"ErrorsOnly;NoSummary"
# The tests always run on their own Xvfb: a window manager on a desktop display changes how the
# dialogs the tests answer behave.
work=$(mktemp -d)
Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$work/display" >/dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb 2>/dev/null || true' EXIT
for i in $(seq 50); do [ -s "$work/display" ] && break; sleep 0.1; done
export DISPLAY=":$(cat "$work/display")"
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
export HOME="$work/home" XDG_CONFIG_HOME="$work/config" MONO_REGISTRY_PATH="$work/registry" MONO_IOMAP=all
rc=0
mono "$packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe" \
  tests/bin/Debug/net48/GARMEREX.HandicapAllocation.Tests.dll -noshadow -xml "$work/results.xml" || rc=$?
passed=$(grep -o 'passed="[0-9]*"' "$work/results.xml" | head -1 | grep -o '[0-9]*' || echo 0)
failed=$(grep -o 'failed="[0-9]*"' "$work/results.xml" | head -1 | grep -o '[0-9]*' || echo 0)
echo "$passed passed, $failed failed"
exit $rc
