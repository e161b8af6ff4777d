#!/usr/bin/env bash
# SQL Server stand-in: stops the stand-in server and its PostgreSQL cluster started by start.sh.
BASE="${SQLSTANDIN_HOME:-/tmp/sqlserver-standin}"
if [ -f "$BASE/server.pid" ]; then kill "$(cat "$BASE/server.pid")" 2>/dev/null; rm -f "$BASE/server.pid"; fi
if [ -f "$BASE/pg/PG_VERSION" ]; then
  if [ "$(id -u)" = 0 ]; then runuser -u postgres -- /usr/lib/postgresql/15/bin/pg_ctl -D "$BASE/pg" -m fast stop >/dev/null 2>&1
  else /usr/lib/postgresql/15/bin/pg_ctl -D "$BASE/pg" -m fast stop >/dev/null 2>&1; fi
fi
exit 0
