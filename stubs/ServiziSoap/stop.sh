#!/usr/bin/env bash
# ServiziSoap stand-in: stops the server started by start.sh.
BASE="${SERVIZISOAP_HOME:-/tmp/servizisoap-standin}"
if [ -f "$BASE/server.pid" ]; then kill "$(cat "$BASE/server.pid")" 2>/dev/null; rm -f "$BASE/server.pid"; fi
exit 0
