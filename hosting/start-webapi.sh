#!/usr/bin/env bash
# Starts the Web API (SyronoWeb) under Apache 2 and mod_mono on
# http://127.0.0.1:${WEBAPI_PORT:-8081}/, after the SQL Server stand-in it needs.
# Stop it with: hosting/start-webapi.sh stop
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
export WEBAPI_RUN=${WEBAPI_RUN:-/tmp/syrono-webapi} WEBAPI_PORT=${WEBAPI_PORT:-8081}
export WEBAPI_ROOT="$WEBAPI_RUN/site"
conf="$root/hosting/webapi-apache.conf"
if [ "${1:-}" = stop ]; then
    apache2 -f "$conf" -k stop 2>/dev/null || true
    # Once it has served the API, its Mono server does not end with Apache (it spins in its
    # shutdown): give it 10 s, then end it.
    server="--filename $WEBAPI_RUN/mod_mono_server"
    for _ in $(seq 10); do pgrep -f -- "$server" >/dev/null || exit 0; sleep 1; done
    pkill -KILL -f -- "$server" || true
    exit 0
fi
"$root/stubs/SqlServer/start.sh"
dotnet build "$root/SyronoWeb/src/SyronoWeb.csproj" -v q -nologo
# Apache's workers run as www-data: they serve a copy of the site (SyronoWeb/src: Global.asax,
# Web.config, bin) that they can read, and write its log under App_Data.
mkdir -p "$WEBAPI_RUN" && rm -rf "$WEBAPI_ROOT" && cp -r "$root/SyronoWeb/src" "$WEBAPI_ROOT"
rm -rf "$WEBAPI_ROOT/obj" && mkdir -p "$WEBAPI_ROOT/App_Data/Logs" "$WEBAPI_ROOT/App_Data/Temp"
chown -R www-data:www-data "$WEBAPI_RUN"
apache2 -f "$conf" -k start
for i in $(seq 90); do
    curl -s -o /dev/null "http://127.0.0.1:$WEBAPI_PORT/api/values" && exit 0
    sleep 1
done
echo "the Web API did not answer; see $WEBAPI_RUN/error.log" >&2
exit 1
