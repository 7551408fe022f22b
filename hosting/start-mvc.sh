#!/usr/bin/env bash
# Starts the MVC web (Syrono) under Apache 2 and mod_mono on
# http://127.0.0.1:${MVC_PORT:-8082}/Reservation, after the SQL Server stand-in it needs. It runs
# inside the sales site's application (hosting/start-sales.sh with its own port and run folder,
# and Syrono's bin, Views and Reports added), so that the sales login page, default.aspx, fills the
# session (EmpCode) that the reservation reads. Stop it with: hosting/start-mvc.sh stop
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
src="$root/Syrono/src"
export SALES_RUN=${MVC_RUN:-/tmp/syrono-mvc} SALES_PORT=${MVC_PORT:-8082}
[ "${1:-}" = stop ] || dotnet build "$src/Syrono.csproj" -v q -nologo
SALES_ADD="$src/bin $src/Views $src/Reports" exec "$root/hosting/start-sales.sh" "$@"
