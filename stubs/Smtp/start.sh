#!/usr/bin/env bash
# Mail server (SMTP) stand-in: Debian's aiosmtpd (python3-aiosmtpd) on 127.0.0.1:8025, whose handler
# Mailbox keeps each message it receives in the Maildir folder $SMTP_HOME/Maildir (new/ holds one file
# a message). Running it again while it is up does nothing. Its folder: SMTP_HOME, else beside the
# ServiziSoap stand-in's.
set -eu
BASE="${SMTP_HOME:-${SERVIZISOAP_HOME:-/tmp/servizisoap-standin}-smtp}"
mkdir -p "$BASE"
up() { (exec 3<>/dev/tcp/127.0.0.1/8025) 2>/dev/null; }
if [ -f "$BASE/server.pid" ] && kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null && up; then exit 0; fi
nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:8025 -c aiosmtpd.handlers.Mailbox "$BASE/Maildir" >"$BASE/server.log" 2>&1 </dev/null &
echo $! >"$BASE/server.pid"
for i in $(seq 1 20); do
  up && exit 0
  kill -0 "$(cat "$BASE/server.pid")" 2>/dev/null || { cat "$BASE/server.log"; exit 1; }
  sleep 0.5
done
echo "mail server stand-in did not start (see $BASE/server.log)"; exit 1
