#!/usr/bin/env bash
# Sistema TS stand-in: builds and starts it on http://127.0.0.1:8731/ (the endpoints of
# TalreDor.exe.config), waits until it listens, then copies its certificate SanitelCF.cer into each
# folder given (beside TalreDor.exe, where the program reads it). Running it again while it is up
# only copies. Its folder: SISTEMATS_HOME, else beside the ServiziSoap stand-in's.
set -eu
HERE="$(cd "$(dirname "$0")" && pwd)"
BASE="${SISTEMATS_HOME:-${SERVIZISOAP_HOME:-/tmp/servizisoap-standin}-sistemats}"
mkdir -p "$BASE"
up() { (exec 3<>/dev/tcp/127.0.0.1/8731) 2>/dev/null; }
copia() { for d in "$@"; do mkdir -p "$d" && cp "$BASE/SanitelCF.cer" "$d/"; done; }
if [ -f "$BASE/server.pid" ] && kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null && up; then copia "$@"; exit 0; fi
dotnet build "$HERE/SistemaTS.csproj" -c Release -o "$BASE/bin" -clp:ErrorsOnly -nologo -v q >"$BASE/build.log" 2>&1 \
  || { cat "$BASE/build.log"; exit 1; }
: >"$BASE/server.log"  # emptied here, so that the wait below reads no "listening on" of an earlier run
nohup dotnet "$BASE/bin/SistemaTSStandIn.dll" http://127.0.0.1:8731/ "$BASE" >"$BASE/server.log" 2>&1 </dev/null &
echo $! >"$BASE/server.pid"
# its log line, not a connection, tells that it is up: .NET's HttpListener.Start fails when a
# connection comes while it is still being set up
for i in $(seq 1 60); do
  grep -q "listening on" "$BASE/server.log" && { copia "$@"; exit 0; }
  kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null || { cat "$BASE/server.log"; exit 1; }
  sleep 0.5
done
echo "Sistema TS stand-in did not start (see $BASE/server.log)"; exit 1
