#!/usr/bin/env bash
# Runs the scale reader Get_Value_PCEPB against the scale stand-in: builds it, starts a stand-in
# scale showing $SCALE_WEIGHT $SCALE_UNIT (default 1250 g) on a pseudo-terminal and reads it.
set -euo pipefail
root=$(cd "$(dirname "$0")/../.." && pwd)
dotnet build "$root/001_GetValuePCEPB/src/Get_Value_PCEPB.csproj" -nologo -v q > /dev/null
port=$(mktemp -u /tmp/scale.XXXXXX)
python3 "$root/stubs/scale/scale_standin.py" --link "$port" --weight "${SCALE_WEIGHT:-1250}" --unit "${SCALE_UNIT:-g}" > /dev/null &
trap 'kill $!' EXIT
for _ in $(seq 1 50); do [ -e "$port" ] && break; sleep 0.1; done
dotnet "$root/001_GetValuePCEPB/src/bin/Debug/net10.0/Get_Value_PCEPB.dll" "$port"
echo
