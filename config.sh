# Settings of the local site, read by start.sh, stop.sh and test.sh. All services listen on loopback.
# The connection string in site/web.config names the same PostgreSQL port.
HTTP_PORT=${HTTP_PORT:-8080}      # nginx
FASTCGI_PORT=${FASTCGI_PORT:-9000} # fastcgi-mono-server4
PGPORT=${PGPORT:-5433}            # PostgreSQL
export PGHOST=127.0.0.1 PGPORT PGUSER=postgres PGDATABASE=emr # for psql
RUN_DIR=${RUN_DIR:-/tmp/emr-treatmenthistory} # database files, logs and process ids
