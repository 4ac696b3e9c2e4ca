#!/usr/bin/env bash
# Builds the Missing Chart page and runs its host on 127.0.0.1:
#   ./site.sh start   builds what is missing, starts PostgreSQL (a new database with the sample
#                     data), fastcgi-mono-server4 (Mono's ASP.NET) and nginx, prints the page's URL
#   ./site.sh stop    stops all that start started, by process id
#   ./site.sh test    start, the tests in tests/ against the started page, stop
set -euo pipefail
cd "$(dirname "$0")"
source ./site.conf
ROOT=$PWD
RUN=$ROOT/.run
PGBIN=/usr/lib/postgresql/15/bin
DB_PORT=$(sed -n 's/.*Port=\([0-9]*\).*/\1/p' src/web.config)
# The postgres user owns the data folder, and may not reach one under this checkout.
PGDATA=/tmp/missingchart-db-$DB_PORT
URL=http://127.0.0.1:$WEB_PORT/MRD/MissingChart.aspx

start() {
    stop
    dotnet build src/App.vbproj -nologo -v quiet
    mkdir -p "$RUN"

    rm -rf "$PGDATA"
    mkdir -p "$PGDATA"
    chown postgres "$PGDATA"
    runuser -u postgres -- "$PGBIN/initdb" -D "$PGDATA" -A trust -U postgres >"$RUN/initdb.log"
    printf "port = %s\nlisten_addresses = '127.0.0.1'\nunix_socket_directories = ''\n" "$DB_PORT" >>"$PGDATA/postgresql.conf"
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$PGDATA" -l "$PGDATA/server.log" -w start >/dev/null
    psql -h 127.0.0.1 -p "$DB_PORT" -U postgres -q -v ON_ERROR_STOP=1 -c "CREATE DATABASE mrd"
    psql -h 127.0.0.1 -p "$DB_PORT" -U postgres -q -v ON_ERROR_STOP=1 -d mrd -f db/schema.sql -f db/sample-data.sql

    fastcgi-mono-server4 --applications=/:"$ROOT/src" --socket=tcp:127.0.0.1:"$FASTCGI_PORT" \
        --logfile="$RUN/fastcgi.log" --loglevels=Standard >"$RUN/fastcgi.out" 2>&1 &
    echo $! >"$RUN/fastcgi.pid"

    cat >"$RUN/nginx.conf" <<CONF
user root;
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    access_log $RUN/nginx-access.log;
    server {
        listen 127.0.0.1:$WEB_PORT;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
    nginx -p "$RUN" -c "$RUN/nginx.conf"

    for _ in $(seq 60); do
        if curl -sf -o /dev/null "$URL"; then
            echo "$URL"
            return
        fi
        sleep 1
    done
    echo "The page did not answer at $URL; see $RUN" >&2
    return 1
}

# Stops the process whose id is the first line of the file $2 with the signal $1.
stop_process() {
    [ -f "$2" ] || return 0
    local pid
    pid=$(head -1 "$2")
    kill "-$1" "$pid" 2>/dev/null || true
    while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
    rm -f "$2"
}

# The FastCGI server does not stop on SIGINT, so it and nginx get SIGTERM; PostgreSQL gets
# SIGINT, its fast shutdown, at the id in its own pid file (the tests restart it).
stop() {
    stop_process TERM "$RUN/nginx.pid"
    stop_process TERM "$RUN/fastcgi.pid"
    stop_process INT "$PGDATA/postmaster.pid"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        trap stop EXIT
        start
        MRD_URL=$URL MRD_PGDATA=$PGDATA MRD_PGCTL=$PGBIN/pg_ctl MRD_WEBROOT=$ROOT/src dotnet test tests/App.Tests.vbproj
        ;;
    *) echo "usage: $0 start|stop|test" >&2; exit 2 ;;
esac
