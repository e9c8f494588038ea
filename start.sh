#!/usr/bin/env bash
# Builds the site, creates its PostgreSQL database from src/App_Data/schema.sql when it has no tables yet
# (or anew, with FRESH_DB=1), starts PostgreSQL, fastcgi-mono-server4 and nginx on 127.0.0.1:8080, and
# prints the page's address. `bash start.sh stop` stops what it started.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
run="$top/.run"
url=http://127.0.0.1:8080/HK/LocationMaster.aspx

stop() {
  for name in nginx fastcgi; do
    [ -f "$run/$name.pid" ] && kill "$(cat "$run/$name.pid")" 2>/dev/null || true
    rm -f "$run/$name.pid"
  done
  [ -f "$run/postgresql" ] && pg_ctlcluster $(cat "$run/postgresql") stop || true
  rm -f "$run/postgresql"
}
if [ "${1:-}" = stop ]; then stop; exit 0; fi
stop
mkdir -p "$run"

missing=""
for package in mono-fastcgi-server4 nginx-light postgresql llvm curl; do
  dpkg -s "$package" >/dev/null 2>&1 || missing="$missing $package"
done
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi

dotnet build "$top/src/App.vbproj" -nologo -v q -clp:NoSummary

cluster=$(pg_lsclusters -h | awk 'NR == 1 {print $1, $2}')
if ! pg_lsclusters -h | awk 'NR == 1 {exit $4 != "online"}'; then
  pg_ctlcluster $cluster start
  echo "$cluster" > "$run/postgresql"
fi
psql_admin() { su postgres -c "psql -q -v ON_ERROR_STOP=1 $*"; }
if [ -z "$(psql_admin "-tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'locationmaster'\"")" ]; then
  psql_admin "-c \"CREATE ROLE locationmaster LOGIN PASSWORD 'locationmaster'\""
fi
if [ -z "$(psql_admin "-tAc \"SELECT 1 FROM pg_database WHERE datname = 'locationmaster'\"")" ]; then
  psql_admin "-c \"CREATE DATABASE locationmaster OWNER locationmaster\""
fi
export PGPASSWORD=locationmaster PGOPTIONS=--client-min-messages=warning
db="psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U locationmaster locationmaster"
if [ "${FRESH_DB:-0}" = 1 ] || [ -z "$($db -tAc "SELECT to_regclass('hk_locationmstr')")" ]; then
  $db -f "$top/src/App_Data/schema.sql"
fi

cat > "$run/nginx.conf" <<EOF
daemon off;
user $(id -un) $(id -gn);
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  client_body_temp_path $run/client_body;
  fastcgi_temp_path $run/fastcgi_temp;
  proxy_temp_path $run/proxy_temp;
  uwsgi_temp_path $run/uwsgi_temp;
  scgi_temp_path $run/scgi_temp;
  server {
    listen 127.0.0.1:8080;
    root $top/src;
    location / {
      fastcgi_pass 127.0.0.1:9000;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
EOF
fastcgi-mono-server4 /applications=/:"$top/src" /socket=tcp:127.0.0.1:9000 > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
nginx -c "$run/nginx.conf" > "$run/nginx.log" 2>&1 &

for _ in $(seq 60); do
  curl -sf -o /dev/null "$url" && { echo "$url"; exit 0; }
  sleep 2
done
echo "the page did not answer at $url: see $run" >&2
exit 1
