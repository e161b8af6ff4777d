#!/usr/bin/env bash
# SQL Server stand-in: starts PostgreSQL 15 on loopback (its own cluster, outside the repo) and
# the stand-in server (TDS on 127.0.0.1:1433, SSRP on UDP 1434), waits until it accepts
# connections, and returns. Running it again while both are up does nothing.
set -eu
HERE="$(cd "$(dirname "$0")" && pwd)"
BASE="${SQLSTANDIN_HOME:-/tmp/sqlserver-standin}"
PGPORT="${SQLSTANDIN_PGPORT:-54329}"
PGBIN=/usr/lib/postgresql/15/bin
mkdir -p "$BASE/data" "$BASE/sock"

if [ ! -x "$PGBIN/initdb" ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq && apt-get install -y -qq postgresql-15 postgresql-contrib >/dev/null
fi

# PostgreSQL will not run as root: run it as the postgres user then.
if [ "$(id -u)" = 0 ]; then
  id postgres >/dev/null 2>&1 || useradd -r -M -d "$BASE" postgres
  chown postgres "$BASE" "$BASE/sock"; [ -d "$BASE/pg" ] && chown -R postgres "$BASE/pg"
  AS() { runuser -u postgres -- "$@"; }
else
  AS() { "$@"; }
fi

if [ ! -f "$BASE/pg/PG_VERSION" ]; then
  mkdir -p "$BASE/pg"; [ "$(id -u)" = 0 ] && chown postgres "$BASE/pg"
  AS "$PGBIN/initdb" -D "$BASE/pg" -U postgres --auth=trust -E UTF8 --locale=C.UTF-8 >"$BASE/initdb.log"
fi
if ! AS "$PGBIN/pg_ctl" -D "$BASE/pg" status >/dev/null 2>&1; then
  AS "$PGBIN/pg_ctl" -D "$BASE/pg" -w -t 60 -l "$BASE/pg/postgres.log" \
     -o "-p $PGPORT -k $BASE/sock -c listen_addresses=127.0.0.1 -c max_connections=300 -c fsync=off" start >/dev/null
fi

up() { (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; }
if [ -f "$BASE/server.pid" ] && kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null && up; then exit 0; fi

dotnet build "$HERE/SqlServer.csproj" -c Release -o "$BASE/bin" -clp:ErrorsOnly -nologo -v q >"$BASE/build.log" 2>&1 \
  || { cat "$BASE/build.log"; exit 1; }
nohup dotnet "$BASE/bin/SqlServerStandIn.dll" \
  --pg "Host=127.0.0.1;Port=$PGPORT;Username=postgres;Database=sqlserver" \
  --data "$BASE/data" >"$BASE/server.log" 2>&1 </dev/null &
echo $! >"$BASE/server.pid"
for i in $(seq 1 120); do
  up && exit 0
  kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null || { cat "$BASE/server.log"; exit 1; }
  sleep 0.5
done
echo "SQL Server stand-in did not start (see $BASE/server.log)"; exit 1
