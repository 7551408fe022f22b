#!/usr/bin/env bash
# Stand-in for SQL Server: builds the TDS stand-in if needed, starts it in the background, waits
# until its port answers and writes data/standin.pid (log: data/standin.log).
# Usage: stubs/SqlServer/start.sh [--reset] [--port N] [--data DIR] [--schema FILE]... [--log-sql]
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
dll="$here/bin/Release/net10.0/SqlServerStandIn.dll"
mkdir -p "$here/data"
pidfile="$here/data/standin.pid"; log="$here/data/standin.log"
if [ -f "$pidfile" ] && kill -0 "$(cat "$pidfile")" 2>/dev/null; then
  case " $* " in
    *" --reset "*) "$here/stop.sh" ;;   # a clean database was asked for: restart
    *) echo "SQL Server stand-in already running (pid $(cat "$pidfile"))"; exit 0 ;;
  esac
fi
if [ ! -f "$dll" ] || [ -n "$(find "$here" -maxdepth 1 \( -name '*.cs' -o -name '*.csproj' \) -newer "$dll")" ]; then
  dotnet build "$here/SqlServerStandIn.csproj" -c Release -nologo -v q >&2
fi
port=$(sed -n 's/.*"port"[^0-9]*\([0-9]*\).*/\1/p' "$here/settings.json" | head -1)
args=("$@")
for ((i = 0; i < ${#args[@]}; i++)); do [ "${args[$i]}" = "--port" ] && port="${args[$((i + 1))]}"; done
nohup dotnet "$dll" "$@" >"$log" 2>&1 < /dev/null &
echo $! > "$pidfile"
for _ in $(seq 1 120); do
  if (exec 3<>"/dev/tcp/127.0.0.1/${port:-1433}") 2>/dev/null; then
    echo "SQL Server stand-in listening on 127.0.0.1:${port:-1433} (pid $(cat "$pidfile"), log $log)"; exit 0
  fi
  if ! kill -0 "$(cat "$pidfile")" 2>/dev/null; then echo "SQL Server stand-in failed to start:" >&2; cat "$log" >&2; rm -f "$pidfile"; exit 1; fi
  sleep 0.5
done
echo "SQL Server stand-in did not open its port in time; see $log" >&2; exit 1
