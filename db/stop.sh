#!/bin/bash
# Stops what db/start.sh started.
cd "$(dirname "$0")/.."
[ -f .run/sqlserver.pid ] && kill $(cat .run/sqlserver.pid) 2>/dev/null && rm -f .run/sqlserver.pid
[ -d .run/pg ] && su postgres -c "/usr/lib/postgresql/15/bin/pg_ctl -D .run/pg stop" >/dev/null 2>&1
true
