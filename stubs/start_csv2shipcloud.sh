#!/usr/bin/env bash
# Starts the main window on this machine with the stand-ins: builds, starts stubs/standins.sh,
# points the settings and the geocoder address at the stand-ins, puts the stand-in
# get_scale_value.cmd into the working folder and SumatraPDF.exe / rundll32.exe on PATH, sets the
# folders under the working folder while none are set, then runs
# the program under Mono (under Xvfb when there is no display). Arguments go to the program,
# e.g. --apikey KEY.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/CSV2Shipcloud.slnx" -nologo -v q
bash "$root/stubs/standins.sh" start
trap 'bash "$root/stubs/standins.sh" stop' EXIT
bin="$root/002_CSV2Shipcloud/src/bin/Debug/net48"
sed -i 's#value="https://maps.googleapis.com/maps/api/geocode/json"#value="http://localhost:8081/maps/api/geocode/json"#' "$bin/CSV2Shipcloud.exe.config"
work=${CSV2SHIPCLOUD_WORKDIR:-/tmp/csv2shipcloud-run}
mkdir -p "$work/in" "$work/labels" "$work/out"
# The stand-ins' addresses always; the folders only while none are set.
python3 "$root/stubs/point_settings.py" "$bin/CSV2Shipcloud.exe" APIBase=localhost:8443 \
  LicenseServerURL=http://localhost:8082/license UpdateCheckURL=http://localhost:8083/version.txt \
  UpdateDownloadURL=http://localhost:8083/setup.exe "?Eingabeverzeichnis=$work/in" \
  "?Arbeitsverzeichnis=$work/labels" "?Ausgabeverzeichnis=$work/out"
ln -sf "$root/stubs/scale/get_scale_value.cmd" "$work/get_scale_value.cmd"
export PATH="$root/stubs:$PATH" MONO_IOMAP=all
# German Windows as the program's home, where that locale is installed (see .ci/run).
if locale -a 2>/dev/null | grep -qi "^de_DE\.iso88591$"; then export LANG=de_DE.ISO-8859-1; fi
cd "$work"
if [ -n "${DISPLAY:-}" ]; then
  mono "$bin/CSV2Shipcloud.exe" "$@"
else
  xvfb-run -a -s "-screen 0 1600x1000x24" mono "$bin/CSV2Shipcloud.exe" "$@"
fi
