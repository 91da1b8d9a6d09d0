#!/usr/bin/env bash
# Starts or stops the SQL Server stand-in: PostgreSQL in its own data folder (created, with the
# database from schema.sql, on first start) and the TDS server in front of it on 127.0.0.1.
#   bash stubs/SqlServer/sqlserver.sh start|stop
# TORRONO_PGDATA (default /tmp/torrono-pg) and TORRONO_SQL_PORT (default 1433) may be set.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
data=${TORRONO_PGDATA:-/tmp/torrono-pg}
port=${TORRONO_SQL_PORT:-1433}
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
as_postgres() { if [ "$(id -u)" = 0 ]; then su postgres -s /bin/bash -c "$*"; else bash -c "$*"; fi; }

case "${1:-}" in
  start)
    fresh=
    if [ ! -f "$data/PG_VERSION" ]; then
      mkdir -p "$data"
      [ "$(id -u)" = 0 ] && chown postgres "$data"
      as_postgres "$pgbin/initdb -D '$data' -A trust -U postgres" > /dev/null
      fresh=1
    fi
    as_postgres "$pgbin/pg_ctl -D '$data' -o \"-k '$data' -c listen_addresses=''\" -l '$data/postgres.log' -w start" > /dev/null
    if [ -n "$fresh" ]; then
      psql -h "$data" -U postgres -q -c "create database torrono" -c "alter database torrono set datestyle = 'ISO, MDY'"
      psql -h "$data" -U postgres -d torrono -q -v ON_ERROR_STOP=1 -f "$here/schema.sql"
    fi
    dotnet build "$here/SqlServer.vbproj" -v q -nologo
    TORRONO_PG="Host=$data;Username=postgres;Database=torrono" \
      nohup dotnet "$here/bin/Debug/net10.0/SqlServer.dll" "$port" > "$data/server.log" 2>&1 &
    echo $! > "$data/server.pid"
    for _ in $(seq 100); do
      (exec 3<>"/dev/tcp/127.0.0.1/$port") 2> /dev/null && exit 0
      sleep 0.2
    done
    echo "sqlserver: the server did not start; see $data/server.log"; exit 1
    ;;
  stop)
    [ -f "$data/server.pid" ] && kill "$(cat "$data/server.pid")" 2> /dev/null || true
    rm -f "$data/server.pid"
    as_postgres "$pgbin/pg_ctl -D '$data' -m fast stop" > /dev/null 2>&1 || true
    ;;
  *) echo "usage: sqlserver.sh start|stop"; exit 2 ;;
esac
