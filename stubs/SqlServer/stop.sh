#!/usr/bin/env bash
# Stand-in for SQL Server: stops the TDS stand-in started by start.sh (SIGTERM, then waits).
here="$(cd "$(dirname "$0")" && pwd)"
pidfile="$here/data/standin.pid"
[ -f "$pidfile" ] || { echo "SQL Server stand-in not running (no pid file)"; exit 0; }
pid="$(cat "$pidfile")"
if kill -0 "$pid" 2>/dev/null; then
  kill -TERM "$pid"
  for _ in $(seq 1 40); do kill -0 "$pid" 2>/dev/null || break; sleep 0.25; done
  kill -0 "$pid" 2>/dev/null && { echo "still running after 10 s; sending SIGKILL"; kill -KILL "$pid"; }
fi
rm -f "$pidfile"
echo "SQL Server stand-in stopped"
