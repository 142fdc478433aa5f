#!/bin/bash
# Starts PostgreSQL (.run/pg, port 5433) with a fresh WebFormASP4 database and the SQL Server
# stand-in (port 14330) in front of it.
# Run as root from the repository root.
set -e
cd "$(dirname "$0")/.."
PG=/usr/lib/postgresql/15/bin
[ -x $PG/initdb ] || { apt-get update && apt-get install -y postgresql-15; }
bash db/stop.sh 2>/dev/null || true
mkdir -p .run && chmod 777 .run
d=$PWD; until su postgres -c "test -x '$PWD/.run'" || [ "$d" = / ]; do chmod o+x "$d"; d=$(dirname "$d"); done
rm -rf .run/pg
su postgres -c "$PG/initdb -D .run/pg -E UTF8 --locale=C.UTF-8 -U postgres --auth-local=trust --auth-host=scram-sha-256" >/dev/null
su postgres -c "$PG/pg_ctl -D .run/pg -l .run/pg.log -w -o '-p 5433 -c listen_addresses=127.0.0.1 -k /tmp' start" >/dev/null
su postgres -c "psql -h /tmp -p 5433 -v ON_ERROR_STOP=1 -q -c \"CREATE ROLE webform LOGIN PASSWORD 'WebForm_dev1'\" -c 'CREATE DATABASE \"WebFormASP4\" OWNER webform'"
PGPASSWORD=WebForm_dev1 psql -h 127.0.0.1 -p 5433 -U webform -d WebFormASP4 -v ON_ERROR_STOP=1 -q -f db/WebFormASP4.sql

dotnet build -c Release stubs/SqlServer/SqlServer.vbproj >/dev/null
setsid dotnet stubs/SqlServer/bin/Release/net10.0/SqlServer.dll 14330 127.0.0.1 5433 >>.run/sqlserver.log 2>&1 < /dev/null &
echo $! > .run/sqlserver.pid
for i in $(seq 60); do (echo > /dev/tcp/127.0.0.1/14330) 2>/dev/null && break; sleep 0.5; done
(echo > /dev/tcp/127.0.0.1/14330) 2>/dev/null || { echo "SQL Server stand-in did not start, see .run/sqlserver.log" >&2; exit 1; }
