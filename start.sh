#!/usr/bin/env bash
# Builds the program (incrementally), sets up what the stand-ins in stubs/ read, and starts the program.
#   GHP_DATA  folder with GHP2005.xml / GHP2004.xml / GHP2003.xml (default: stubs/GHP/sample)
#   TPP_DIR   folder of the Tournament Pairing Program stand-in and its TPP.db (default: stubs/TPP/bin)
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
app="$root/GARMEREXHandicapAllocation/src/bin/Debug/net48"
tpp="${TPP_DIR:-$root/stubs/TPP/bin}"
dotnet build "$root/GARMEREXHandicapAllocation/src/GARMEREXHandicapAllocation.vbproj" -nologo -v q -clp:"ErrorsOnly;NoSummary"
dotnet build "$root/stubs/TPP/TPP2004BusinessLayer/TPP2004BusinessLayer.vbproj" -nologo -v q -clp:"ErrorsOnly;NoSummary" -o "$tpp"
if [ ! -f "$tpp/TPP.db" ]; then
  cat "$root/stubs/TPP/TPP.sql" "$root/stubs/TPP/sample.sql" | sqlite3 "$tpp/TPP.db"
fi
export MONO_IOMAP=all
export GHP_DATA="${GHP_DATA:-$root/stubs/GHP/sample}"
export MONO_REGISTRY_PATH="${MONO_REGISTRY_PATH:-$HOME/.mono/registry}"
key="$MONO_REGISTRY_PATH/LocalMachine/software/eldetia/tournament pairing program/settings"
mkdir -p "$key"
echo "<values><value name=\"DataPathInstall\" type=\"string\">$tpp</value></values>" > "$key/values.xml"
exec mono "$app/GARMEREXHandicapAllocation.exe" "$@"
