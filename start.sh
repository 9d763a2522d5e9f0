#!/bin/bash
# Installs what is missing, builds the site, starts PostgreSQL and the web host (Mono's fastcgi
# server behind nginx, on 127.0.0.1) and prints the page's URL.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
port=${SITE_PORT:-8080}
fcgi_port=${FASTCGI_PORT:-9000}
run="$root/.run"
as_root() { if [ "$(id -u)" = 0 ]; then "$@"; else sudo "$@"; fi; }

missing=""
command -v mono >/dev/null || missing="$missing mono-complete"
command -v fastcgi-mono-server4 >/dev/null || missing="$missing mono-fastcgi-server4"
command -v nginx >/dev/null || [ -x /usr/sbin/nginx ] || missing="$missing nginx-light"
command -v pg_ctlcluster >/dev/null || missing="$missing postgresql"
command -v curl >/dev/null || missing="$missing curl"
command -v npm >/dev/null || missing="$missing npm"
if [ -n "$missing" ]; then
    as_root apt-get update -q
    as_root env DEBIAN_FRONTEND=noninteractive apt-get install -y -q --no-install-recommends $missing
fi

dotnet build "$root/src/App.vbproj" -nologo -v q

# Client scripts from npm, copied to where the master page and the page name them.
cd "$root"
[ node_modules/.package-lock.json -nt package-lock.json ] || npm ci --no-audit --no-fund
mkdir -p src/Scripts src/ClientScript
cp node_modules/jquery/dist/jquery.js node_modules/jquery-ui/dist/jquery-ui.js src/Scripts/
cp node_modules/toastr/toastr.js node_modules/toastr/build/toastr.css src/ClientScript/

# PostgreSQL: the newest cluster, the role and database when missing, then the schema.
pgver=$(ls /etc/postgresql | sort -V | tail -n 1)
pg_lsclusters -h | grep -q "^$pgver main .* online" || as_root pg_ctlcluster "$pgver" main start
pg() { as_root runuser -u postgres -- psql -q -tAc "$1"; }
[ "$(pg "SELECT 1 FROM pg_roles WHERE rolname = 'labresult'")" = 1 ] || pg "CREATE ROLE labresult LOGIN PASSWORD 'labresult'"
[ "$(pg "SELECT 1 FROM pg_database WHERE datname = 'labresult'")" = 1 ] || pg "CREATE DATABASE labresult OWNER labresult"
PGOPTIONS="-c client_min_messages=warning" PGPASSWORD=labresult psql -q -h 127.0.0.1 -U labresult -d labresult -v ON_ERROR_STOP=1 -f "$root/db/schema.sql"

# The web host: any earlier one is stopped first.
mkdir -p "$run"
[ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
[ -f "$run/nginx.pid" ] && kill "$(cat "$run/nginx.pid")" 2>/dev/null || true
sleep 1
# vbnc in stubs/ compiles the page markup at run time, so it comes first on the PATH.
PATH="$root/src/stubs:$PATH" setsid nohup fastcgi-mono-server4 /applications=/:"$root/src/" \
    /socket=tcp:127.0.0.1:"$fcgi_port" > "$run/fastcgi.log" 2>&1 < /dev/null &
echo $! > "$run/fastcgi.pid"
cat > "$run/nginx.conf" <<CONF
worker_processes 1;
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 256; }
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $root/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$fcgi_port;
        }
    }
}
CONF
/usr/sbin/nginx -c "$run/nginx.conf"

url="http://127.0.0.1:$port/LabResult/SampleCollectionHome.aspx"
for i in $(seq 1 120); do
    curl -sf -o /dev/null "http://127.0.0.1:$port/stubs/Login.aspx" && break
    sleep 1
done
echo "$url"
