#!/usr/bin/env bash
# Chat stand-in: builds and starts it on http://127.0.0.1:8735/api/chatgpt/ (the setting Chat.Url
# of TalreDor.exe.config), waits until it listens, and returns. Running it again while it is up
# does nothing. Its folder: CHAT_HOME, else beside the ServiziSoap stand-in's.
set -eu
HERE="$(cd "$(dirname "$0")" && pwd)"
BASE="${CHAT_HOME:-${SERVIZISOAP_HOME:-/tmp/servizisoap-standin}-chat}"
mkdir -p "$BASE"
up() { (exec 3<>/dev/tcp/127.0.0.1/8735) 2>/dev/null; }
if [ -f "$BASE/server.pid" ] && kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null && up; then exit 0; fi
dotnet build "$HERE/Chat.csproj" -c Release -o "$BASE/bin" -clp:ErrorsOnly -nologo -v q >"$BASE/build.log" 2>&1 \
  || { cat "$BASE/build.log"; exit 1; }
: >"$BASE/server.log"  # emptied here, so that the wait below reads no "listening on" of an earlier run
nohup dotnet "$BASE/bin/ChatStandIn.dll" >"$BASE/server.log" 2>&1 </dev/null &
echo $! >"$BASE/server.pid"
# its log line, not a connection, tells that it is up: .NET's HttpListener.Start fails when a
# connection comes while it is still being set up
for i in $(seq 1 60); do
  grep -q "listening on" "$BASE/server.log" && exit 0
  kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null || { cat "$BASE/server.log"; exit 1; }
  sleep 0.5
done
echo "Chat stand-in did not start (see $BASE/server.log)"; exit 1
