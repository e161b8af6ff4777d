#!/usr/bin/env bash
# Sistema TS stand-in: stops the server started by start.sh.
BASE="${SISTEMATS_HOME:-${SERVIZISOAP_HOME:-/tmp/servizisoap-standin}-sistemats}"
if [ -f "$BASE/server.pid" ] && kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null; then kill "$(cat "$BASE/server.pid")"; fi
rm -f "$BASE/server.pid"
exit 0
