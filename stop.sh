#!/usr/bin/env bash
# Stops what start.sh started: nginx, fastcgi-mono-server4 and PostgreSQL.
cd "$(dirname "$0")"
RUN=$PWD/run
[ -f "$RUN/nginx.pid" ] && nginx -p "$PWD/" -c conf/nginx.conf -e "$RUN/nginx-error.log" -s stop
[ -f "$RUN/fastcgi.pid" ] && kill "$(cat "$RUN/fastcgi.pid")" 2>/dev/null; rm -f "$RUN/fastcgi.pid"
if [ -f "$RUN/pgdata/postmaster.pid" ]; then
    PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
    if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$PGBIN/pg_ctl" -D "$RUN/pgdata" -w stop; else "$PGBIN/pg_ctl" -D "$RUN/pgdata" -w stop; fi
fi
true
