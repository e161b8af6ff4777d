#!/usr/bin/env bash
# ServiziSoap stand-in: builds and starts it on http://127.0.0.1:8733/ (the endpoint of
# TalreDorBenvenuto.exe.config and TalreDor.exe.config), keeping what it receives in
# $BASE/ricevuti; waits until it listens, and returns. Running it again while it is up does nothing.
set -eu
HERE="$(cd "$(dirname "$0")" && pwd)"
BASE="${SERVIZISOAP_HOME:-/tmp/servizisoap-standin}"
mkdir -p "$BASE"
up() { (exec 3<>/dev/tcp/127.0.0.1/8733) 2>/dev/null; }
if [ -f "$BASE/server.pid" ] && kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null && up; then exit 0; fi
dotnet build "$HERE/ServiziSoap.csproj" -c Release -o "$BASE/bin" -clp:ErrorsOnly -nologo -v q >"$BASE/build.log" 2>&1 \
  || { cat "$BASE/build.log"; exit 1; }
: >"$BASE/server.log"  # emptied here, so that the wait below reads no "listening on" of an earlier run
nohup dotnet "$BASE/bin/ServiziSoapStandIn.dll" http://127.0.0.1:8733/ "$BASE/ricevuti" >"$BASE/server.log" 2>&1 </dev/null &
echo $! >"$BASE/server.pid"
# its log line, not a connection, tells that it is up: .NET's HttpListener.Start fails when a
# connection comes while it is still being set up
for i in $(seq 1 60); do
  grep -q "listening on" "$BASE/server.log" && exit 0
  kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null || { cat "$BASE/server.log"; exit 1; }
  sleep 0.5
done
echo "ServiziSoap stand-in did not start (see $BASE/server.log)"; exit 1
