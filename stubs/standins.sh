#!/usr/bin/env bash
# Starts (or stops) the stand-ins the program and its tests talk to on this machine, each on
# localhost: the shipping API over HTTPS (8443), the geocoder (8081), the licence server (8082),
# the update server (8083) and the scale on a pseudo-terminal ($SCALE_PORT).
#   bash stubs/standins.sh start | stop
# Needs root once to trust the shipping stand-in's own certificate (update-ca-certificates,
# cert-sync). State and logs go to $STANDIN_DIR (default /tmp/csv2shipcloud-standins).
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
dir=${STANDIN_DIR:-/tmp/csv2shipcloud-standins}
export SCALE_PORT=${SCALE_PORT:-/tmp/csv2shipcloud_scale}
mkdir -p "$dir"

stop() {
  for pid in "$dir"/*.pid; do
    [ -e "$pid" ] || continue
    kill "$(cat "$pid")" 2>/dev/null || true
    rm -f "$pid"
  done
}

launch() {  # name, command...
  local name=$1; shift
  "$@" > "$dir/$name.log" 2>&1 &
  echo $! > "$dir/$name.pid"
}

wait_port() {
  for _ in $(seq 1 50); do
    (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null && return 0
    sleep 0.2
  done
  echo "stand-in on port $1 did not start" >&2; return 1
}

start() {
  stop
  if [ ! -f "$dir/cert.pem" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 30 -subj "/CN=localhost" \
      -addext "subjectAltName=DNS:localhost,IP:127.0.0.1" -keyout "$dir/key.pem" -out "$dir/cert.pem" 2>/dev/null
  fi
  if ! cmp -s "$dir/cert.pem" /usr/local/share/ca-certificates/csv2shipcloud-standin.crt; then
    cp "$dir/cert.pem" /usr/local/share/ca-certificates/csv2shipcloud-standin.crt
    update-ca-certificates > /dev/null 2>&1
    cert-sync /etc/ssl/certs/ca-certificates.crt > /dev/null 2>&1
  fi
  if [ ! -f "$dir/setup.exe" ]; then
    mcs -out:"$dir/setup.exe" "$here/update/Setup.cs" > /dev/null
  fi
  launch shipping python3 "$here/shipping_api/shipping_api_standin.py" --port 8443 \
    --cert "$dir/cert.pem" --key "$dir/key.pem" --keys "${SHIPPING_KEYS:-TESTKEY-0001,TESTKEY-0002}"
  launch geocoding python3 "$here/geocoding/geocoding_standin.py" --port 8081
  launch license python3 "$here/license/license_standin.py" --port 8082
  launch update python3 "$here/update/update_standin.py" --port 8083 --version "${UPDATE_VERSION:-2.5.1.0}" --setup "$dir/setup.exe"
  launch scale python3 "$here/scale/scale_standin.py" --link "$SCALE_PORT" --weight "${SCALE_WEIGHT:-1250}" --unit "${SCALE_UNIT:-g}"
  for port in 8443 8081 8082 8083; do wait_port "$port"; done
}

case "${1:-}" in
  start) start ;;
  stop) stop ;;
  *) echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
