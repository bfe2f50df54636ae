#!/usr/bin/env bash
# Builds the page, starts PostgreSQL (creating the database and its schema when missing),
# fastcgi-mono-server4 and nginx on 127.0.0.1, and prints the page's URL. stop.sh ends them.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
. "$ROOT/config.sh"
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | tail -n 1)
mkdir -p "$RUN_DIR"

dotnet build "$ROOT/src/App.vbproj" -nologo -v quiet

# PostgreSQL refuses to run as root, so root runs it as the postgres user.
as_pg() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }
[ "$(id -u)" = 0 ] && chown postgres "$RUN_DIR"
if [ ! -f "$RUN_DIR/pgdata/PG_VERSION" ]; then
    as_pg "$PGBIN/initdb" -D "$RUN_DIR/pgdata" -U postgres --auth=trust >"$RUN_DIR/initdb.log"
fi
if ! as_pg "$PGBIN/pg_ctl" -D "$RUN_DIR/pgdata" status >/dev/null; then
    as_pg "$PGBIN/pg_ctl" -D "$RUN_DIR/pgdata" -l "$RUN_DIR/postgres.log" -w \
        -o "-p $PGPORT -c listen_addresses=127.0.0.1 -k $RUN_DIR" start >/dev/null
fi
if [ -z "$(psql -d postgres -Atc "SELECT 1 FROM pg_database WHERE datname = 'emr'")" ]; then
    psql -d postgres -qc "CREATE DATABASE emr"
    psql -d emr -q -v ON_ERROR_STOP=1 -f "$ROOT/db/schema.sql"
fi

if [ ! -f "$RUN_DIR/fastcgi.pid" ] || ! kill -0 "$(cat "$RUN_DIR/fastcgi.pid")" 2>/dev/null; then
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/site/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" \
        >"$RUN_DIR/fastcgi.log" 2>&1 &
    echo $! >"$RUN_DIR/fastcgi.pid"
fi

cat >"$RUN_DIR/nginx.conf" <<EOF
user root;
pid $RUN_DIR/nginx.pid;
error_log $RUN_DIR/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log $RUN_DIR/nginx-access.log;
    server {
        listen 127.0.0.1:$HTTP_PORT;
        root $ROOT/site;
        location ~ \.aspx\$ {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
EOF
if [ -f "$RUN_DIR/nginx.pid" ] && kill -0 "$(cat "$RUN_DIR/nginx.pid")" 2>/dev/null; then
    nginx -e "$RUN_DIR/nginx-error.log" -c "$RUN_DIR/nginx.conf" -s reload
else
    nginx -e "$RUN_DIR/nginx-error.log" -c "$RUN_DIR/nginx.conf"
fi

# The first request compiles nothing but loads Mono's ASP.NET, which takes a few seconds.
for _ in $(seq 60); do
    code=$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$HTTP_PORT/EMR/TreatmentHistory.aspx?PatientID=" || true)
    [ "$code" != 000 ] && [ "$code" != 502 ] && break
    sleep 1
done
echo "http://127.0.0.1:$HTTP_PORT/EMR/TreatmentHistory.aspx?PatientID=..."
