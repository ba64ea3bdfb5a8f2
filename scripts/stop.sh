#!/usr/bin/env bash
# Stops what scripts/start.sh started.
top=$(cd "$(dirname "$0")/.." && pwd)
run=$top/.run
[ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s stop 2>/dev/null
[ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null
rm -f "$run/fastcgi.pid"
if [ -f "$run/postgresql.started" ]; then
  pg_ctlcluster $(cat "$run/postgresql.started") stop
  rm -f "$run/postgresql.started"
fi
exit 0
