#!/bin/sh
# Stand-in for the program's get_scale_value.cmd on this machine: runs the built Get_Value_PCEPB
# on the scale stand-in's port ($SCALE_PORT, default /tmp/csv2shipcloud_scale).
exec dotnet "${GET_VALUE_PCEPB:-$(dirname "$(readlink -f "$0")")/../../001_GetValuePCEPB/src/bin/Debug/net10.0/Get_Value_PCEPB.dll}" "${SCALE_PORT:-/tmp/csv2shipcloud_scale}"
