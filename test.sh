#!/usr/bin/env bash
# Builds both parts and runs all tests with the stand-ins from stubs/ running. The program's data
# folder and settings live in a fresh temporary folder for the run; the forms run under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build CSV2Shipcloud.slnx -nologo -v q
scratch=$(mktemp -d)
# German Windows as the program's home: culture de-DE, ANSI code page Windows-1252 (see .ci/run).
export LANG=de_DE.ISO-8859-1 DOTNET_CLI_UI_LANGUAGE=en
export XDG_CONFIG_HOME="$scratch/config" XDG_DATA_HOME="$scratch/data" MONO_IOMAP=all
export STANDIN_RECORD="$scratch/standin_record.txt" PATH="$PWD/stubs:$PATH"
bash stubs/standins.sh start
trap 'bash stubs/standins.sh stop' EXIT
set +e
timeout --foreground 2400 xvfb-run -a -s "-screen 0 1600x1000x24" dotnet test CSV2Shipcloud.slnx --no-build 2>&1 | tee "$scratch/test.log"
status=${PIPESTATUS[0]}
set -e
passed=$(grep -o 'Passed: *[0-9]*' "$scratch/test.log" | awk '{s+=$2} END {print s+0}')
failed=$(grep -o 'Failed: *[0-9]*' "$scratch/test.log" | awk '{s+=$2} END {print s+0}')
echo "$passed passed, $failed failed"
exit "$status"
