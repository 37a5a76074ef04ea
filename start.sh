#!/usr/bin/env bash
# Builds the site and serves it on http://127.0.0.1:8080: PostgreSQL, fastcgi-mono-server4 behind nginx.
# Ctrl+C stops what it started.  --fresh loads the schema into a new, empty database.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
run="$root/.run"
mkdir -p "$run"

need=()
for p in mono-devel mono-fastcgi-server4 nginx-light postgresql; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
command -v npm >/dev/null || need+=(nodejs npm)
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi

# Client libraries from the npm registry, where the page links them.
(cd "$root" && npm install --no-audit --no-fund --silent)
lib="$root/src/jqueryui"
mkdir -p "$lib/js" "$lib/css/cupertino"
cp "$root/node_modules/jquery/dist/jquery.min.js" "$root/node_modules/jquery-ui/dist/jquery-ui.min.js" "$lib/js/"
cp "$root/node_modules/jquery-ui/dist/themes/cupertino/jquery-ui.min.css" "$lib/css/cupertino/jquery-ui-1.10.0.custom.css"
cp -r "$root/node_modules/jquery-ui/dist/themes/cupertino/images" "$lib/css/cupertino/"

dotnet build "$root/src/App.vbproj" -nologo -v q

# The database: role emr, database emr, and the schema when the database is new.
pg_ctlcluster 15 main start >/dev/null 2>&1 || true
psql_su() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtA "$@"; }
[ "$(psql_su -c "SELECT 1 FROM pg_roles WHERE rolname = 'emr'")" = 1 ] || psql_su -c "CREATE ROLE emr LOGIN PASSWORD 'emr'"
if [ "${1:-}" = --fresh ]; then psql_su -c "DROP DATABASE IF EXISTS emr"; fi
if [ "$(psql_su -c "SELECT 1 FROM pg_database WHERE datname = 'emr'")" != 1 ]; then
  psql_su -c "CREATE DATABASE emr OWNER emr"
  PGPASSWORD=emr psql -h 127.0.0.1 -U emr -d emr -v ON_ERROR_STOP=1 -q -f "$root/db/schema.sql"
fi

cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  access_log off;
  client_body_temp_path $run/client_body;
  fastcgi_temp_path $run/fastcgi;
  proxy_temp_path $run/proxy;
  uwsgi_temp_path $run/uwsgi;
  scgi_temp_path $run/scgi;
  server {
    listen 127.0.0.1:8080;
    root $root/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
CONF

pids=()
stop() { kill "${pids[@]}" 2>/dev/null || true; wait 2>/dev/null || true; }
trap 'stop; exit 0' INT TERM
trap stop EXIT
MONO_IOMAP=all fastcgi-mono-server4 /socket=tcp:127.0.0.1:9000 /applications=/:"$root/src" >"$run/mono.log" 2>&1 &
pids+=($!)
nginx -c "$run/nginx.conf" &
pids+=($!)

for i in $(seq 120); do curl -s -o /dev/null http://127.0.0.1:8080/Login.aspx && break; sleep 1; done
curl -s -o /dev/null http://127.0.0.1:8080/Login.aspx || { echo "The site did not start: see $run/mono.log"; exit 1; }
echo "Serving: http://127.0.0.1:8080/EMR/LaserHairRemoval.aspx?DoCode=DERM&Pt_No=P1001&VisitNo=V1&VisitDate=16/12/2026&OPIP=O"
echo "Ctrl+C stops the site."
wait
