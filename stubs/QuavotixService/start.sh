#!/bin/bash
# start.sh: the data host of VipApp in one command. Starts PostgreSQL if it is not running,
# makes a FRESH database from db/HotelQUAVOTIX.sql and tsql_compat.sql (an existing one of that
# name is dropped), builds the web-service stand-in QuavotixService if its exe is missing, and
# starts it under mono at http://127.0.0.1:59881/ZennoLio.asmx (the address src/App.config names).
# Run it as root (the postgres commands run as the postgres user) or as postgres.
#
# Usage: stubs/QuavotixService/start.sh [--background] [database]
#
# Variables (all optional):
#   QUAVOTIX_DB          database name; the first argument wins; default hotelquavotix
#   QUAVOTIX_PORT        port of the stand-in; default the Port of App.config (59881)
#   QUAVOTIX_BACKGROUND  1: start the stand-in in the background (as --background) and return
#                        once it answers; default: it runs in the foreground until stopped
#   QUAVOTIX_LOG         its output in the background; default /tmp/quavotix-<port>.log
#   QUAVOTIX_PIDFILE     its pid in the background; default /tmp/quavotix-<port>.pid. A stand-in
#                        started before with the same pid file is stopped first.
#   PG_CLUSTER           the Debian PostgreSQL cluster; default 15/main
# The stand-in's role and password are those of the connection string in App.config
# (quavotix/quavotix, password login on 127.0.0.1); the role is created if it is missing.
set -euo pipefail

here=$(cd "$(dirname "$0")" && pwd)
root=$(cd "$here/../.." && pwd)
background=${QUAVOTIX_BACKGROUND:-0}
db=${QUAVOTIX_DB:-hotelquavotix}
for arg in "$@"; do
    case "$arg" in
        --background) background=1 ;;
        *) db=$arg ;;
    esac
done
cs=$(sed -n 's/.*connectionString="\([^"]*\)".*/\1/p' "$here/App.config")
pg_user=$(sed -n 's/.*Username=\([^;]*\).*/\1/p' <<<"$cs")
pg_password=$(sed -n 's/.*Password=\([^;]*\).*/\1/p' <<<"$cs")
pg_port=$(sed -n 's/.*;Port=\([^;]*\).*/\1/p' <<<"$cs")
port=${QUAVOTIX_PORT:-$(sed -n 's/.*key="Port" value="\([^"]*\)".*/\1/p' "$here/App.config")}
cluster=${PG_CLUSTER:-15/main}
log=${QUAVOTIX_LOG:-/tmp/quavotix-$port.log}
pidfile=${QUAVOTIX_PIDFILE:-/tmp/quavotix-$port.pid}

as_postgres() {
    if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi
}

# PostgreSQL
if ! pg_isready -q -h 127.0.0.1 -p "$pg_port"; then
    pg_ctlcluster ${cluster/\// } start || service postgresql start
    for _ in $(seq 30); do pg_isready -q -h 127.0.0.1 -p "$pg_port" && break; sleep 1; done
fi

# The role and a fresh database owned by it, loaded through the role's own password login.
if [ "$(as_postgres psql -p "$pg_port" -tAc "select 1 from pg_roles where rolname = '$pg_user'")" != 1 ]; then
    as_postgres psql -p "$pg_port" -qc "create role $pg_user login password '$pg_password'"
fi
PGOPTIONS="-c client_min_messages=warning" as_postgres dropdb -p "$pg_port" --if-exists --force "$db"
as_postgres createdb -p "$pg_port" -O "$pg_user" "$db"
for sql in "$root/db/HotelQUAVOTIX.sql" "$here/tsql_compat.sql"; do
    PGPASSWORD=$pg_password psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p "$pg_port" -U "$pg_user" -d "$db" -f "$sql" >/dev/null
done
echo "database $db made from db/HotelQUAVOTIX.sql"

# The stand-in
exe=$here/bin/Debug/net48/QuavotixService.exe
if [ ! -f "$exe" ]; then
    (cd "$here" && dotnet build -nologo -v q)
fi
run_cs=$(sed "s/Database=[^;]*/Database=$db/" <<<"$cs")
if [ -f "$pidfile" ]; then
    # only the stand-in itself: the pid may have passed to another process since
    grep -qs QuavotixService.exe "/proc/$(cat "$pidfile")/cmdline" && kill "$(cat "$pidfile")" 2>/dev/null || true
    rm -f "$pidfile"
    sleep 1
fi
if [ "$background" = 1 ]; then
    nohup mono "$exe" "$port" "$run_cs" >"$log" 2>&1 &
    echo $! >"$pidfile"
    for _ in $(seq 60); do
        if curl -s -o /dev/null "http://127.0.0.1:$port/ZennoLio.asmx"; then
            echo "QuavotixService on http://127.0.0.1:$port/ZennoLio.asmx (pid $(cat "$pidfile"), log $log)"
            exit 0
        fi
        kill -0 "$(cat "$pidfile")" 2>/dev/null || break
        sleep 0.5
    done
    echo "QuavotixService did not start, see $log" >&2
    exit 1
fi
exec mono "$exe" "$port" "$run_cs"
