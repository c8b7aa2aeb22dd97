#!/usr/bin/env bash
# Installs what the project needs, builds the site, starts PostgreSQL, the FastCGI server and nginx on
# 127.0.0.1, then either runs the tests (./run.sh test) or leaves the site running (./run.sh start).
# Settings: SITE_PORT (default 8080) and FASTCGI_PORT (default 9000) from the environment; the database
# port is the one in src/web.config's connection string.
set -euo pipefail
MODE=${1:-start}
ROOT=$(cd "$(dirname "$0")" && pwd)
SITE_PORT=${SITE_PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
DB_PORT=$(grep -o 'Port=[0-9]*' "$ROOT/src/web.config" | cut -d= -f2)
STATE=${STATE_DIR:-/tmp/returnstatement-run}
mkdir -p "$STATE"

# Install.
PACKAGES="mono-devel mono-fastcgi-server4 nginx-light postgresql"
if ! dpkg -s $PACKAGES >/dev/null 2>&1; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PACKAGES >/dev/null
fi
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | tail -1)
pg() { (cd / && su postgres -s /bin/sh -c "$*"); }

# Stops what a run of this script started, by the pids and the database folder it kept.
stop_started() {
    for name in nginx fastcgi; do
        if [ -f "$STATE/$name.pid" ]; then kill "$(cat "$STATE/$name.pid")" 2>/dev/null || true; rm -f "$STATE/$name.pid"; fi
    done
    if [ -f "$STATE/pgdata" ] && [ -d "$(cat "$STATE/pgdata")" ]; then
        pg "$PGBIN/pg_ctl -D '$(cat "$STATE/pgdata")' -m fast stop" >/dev/null 2>&1 || true
        rm -rf "$(cat "$STATE/pgdata")"
    fi
}
stop_started

# Build (restores NuGet and npm packages).
dotnet build "$ROOT/stubs/Stubs.vbproj" -nologo -v:q

# PostgreSQL in a fresh folder that the postgres user can reach.
PGDATA=$(mktemp -d /tmp/returnstatement-pg.XXXXXX)
echo "$PGDATA" > "$STATE/pgdata"
chown postgres "$PGDATA"
pg "$PGBIN/initdb -D '$PGDATA' -A trust -U postgres" >/dev/null
pg "$PGBIN/pg_ctl -D '$PGDATA' -l '$PGDATA/server.log' -w -o \"-p $DB_PORT -k '$PGDATA' -c listen_addresses=127.0.0.1\" start" >/dev/null
PSQL="$PGBIN/psql -h 127.0.0.1 -p $DB_PORT -U postgres -v ON_ERROR_STOP=1 -q"
$PSQL -c "CREATE DATABASE pharmacystore" postgres
$PSQL -f "$ROOT/src/Database/schema.sql" pharmacystore
if [ "$MODE" != test ]; then $PSQL -f "$ROOT/stubs/sample-data.sql" pharmacystore; fi

# The FastCGI server runs the site; nginx serves the static files and hands pages to it.
cd "$ROOT/src"
setsid fastcgi-mono-server4 /applications=/:"$ROOT/src" /socket=tcp:127.0.0.1:$FASTCGI_PORT > "$STATE/fastcgi.log" 2>&1 &
echo $! > "$STATE/fastcgi.pid"
mkdir -p "$STATE/nginx"
cat > "$STATE/nginx.conf" <<EOF
user root;
pid $STATE/nginx.pid;
error_log $STATE/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $STATE/nginx/body;
    fastcgi_temp_path $STATE/nginx/fastcgi;
    proxy_temp_path $STATE/nginx/proxy;
    uwsgi_temp_path $STATE/nginx/uwsgi;
    scgi_temp_path $STATE/nginx/scgi;
    server {
        listen 127.0.0.1:$SITE_PORT;
        root $ROOT/src;
        location ~ \.(aspx|axd)(/|$) {
            fastcgi_split_path_info ^(.+\.aspx)(/.*)$;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO \$fastcgi_path_info;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
EOF
nginx -c "$STATE/nginx.conf"

# Wait until the site answers (the first request compiles and loads the page).
for i in $(seq 1 60); do
    if curl -sf -o /dev/null "http://127.0.0.1:$SITE_PORT/Login.aspx"; then break; fi
    sleep 1
done

if [ "$MODE" = test ]; then
    status=0
    if [ -d "$ROOT/tests" ]; then
        SITE_URL="http://127.0.0.1:$SITE_PORT/" DB_CONNECTION="Host=127.0.0.1;Port=$DB_PORT;Database=pharmacystore;Username=postgres" \
            dotnet test "$ROOT/tests/Tests.vbproj" -nologo || status=$?
    fi
    stop_started
    exit $status
fi
echo "Site running: sign in at http://127.0.0.1:$SITE_PORT/Login.aspx"
