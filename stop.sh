#!/usr/bin/env bash
# Stops what start.sh started: nginx, fastcgi-mono-server4 and PostgreSQL, by their process ids.
ROOT=$(cd "$(dirname "$0")" && pwd)
. "$ROOT/config.sh"
for name in nginx fastcgi; do
    [ -f "$RUN_DIR/$name.pid" ] && kill "$(cat "$RUN_DIR/$name.pid")" 2>/dev/null
    rm -f "$RUN_DIR/$name.pid"
done
if [ -f "$RUN_DIR/pgdata/postmaster.pid" ]; then
    kill -INT "$(head -n 1 "$RUN_DIR/pgdata/postmaster.pid")" 2>/dev/null
fi
exit 0
