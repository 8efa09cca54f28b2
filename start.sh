#!/usr/bin/env bash
# Builds the site (client libraries from npm, then App.dll) and starts it: PostgreSQL on 127.0.0.1:5433, fastcgi-mono-server4 on 127.0.0.1:9001, nginx on 127.0.0.1:8080.
# A new database gets the schema and the sample data. Servers already running are left as they are. Stop with ./stop.sh.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
RUN=$ROOT/run
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
PSQL=(psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p 5433 -U postgres)
as_postgres() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }
running() { [ -f "$1" ] && kill -0 "$(head -n 1 "$1")" 2>/dev/null; }

npm install --no-audit --no-fund --silent
mkdir -p src/jqueryui/js src/jqueryui/css/cupertino
cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui/dist/jquery-ui.min.js src/jqueryui/js/
cp node_modules/jquery-ui/dist/themes/cupertino/jquery-ui.min.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r node_modules/jquery-ui/dist/themes/cupertino/images src/jqueryui/css/cupertino/
dotnet build src/App.vbproj -nologo -v:q
mkdir -p "$RUN/nginx-temp"

if [ ! -d "$RUN/pgdata" ]; then
    mkdir "$RUN/pgdata"
    [ "$(id -u)" = 0 ] && chown postgres "$RUN/pgdata"
    as_postgres "$PGBIN/initdb" -D "$RUN/pgdata" -U postgres --auth=trust >/dev/null
fi
if ! running "$RUN/pgdata/postmaster.pid"; then
    as_postgres "$PGBIN/pg_ctl" -D "$RUN/pgdata" -l "$RUN/pgdata/server.log" -o "-h 127.0.0.1 -p 5433 -k ''" -w start >/dev/null
fi
if [ -z "$("${PSQL[@]}" -tAc "SELECT 1 FROM pg_database WHERE datname = 'emr'")" ]; then
    "${PSQL[@]}" -c 'CREATE DATABASE emr'
    "${PSQL[@]}" -d emr -f src/App_Data/schema.sql -f src/App_Data/sample-data.sql
fi

if ! running "$RUN/fastcgi.pid"; then
    nohup fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:9001 >"$RUN/fastcgi.log" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"
fi
if ! running "$RUN/nginx.pid"; then
    nginx -p "$ROOT/" -c conf/nginx.conf -e "$RUN/nginx-error.log"
fi
for _ in $(seq 60); do
    curl -sf -o /dev/null http://127.0.0.1:8080/EMR/ConfidentialDataHidingDoctorsList.aspx && break
    sleep 1
done
echo "Open http://127.0.0.1:8080/EMR/ConfidentialDataHidingDoctorsList.aspx"
