#!/usr/bin/env bash
# Starts the sales web site (SalesWeb: SaleOrder + SeldeLin) under Apache 2 and mod_mono
# on http://127.0.0.1:${SALES_PORT:-8080}/, after the SQL Server stand-in it needs.
# Stop it with: hosting/start-sales.sh stop
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
export SALES_RUN=${SALES_RUN:-/tmp/syrono-sales} SALES_PORT=${SALES_PORT:-8080}
export SALES_ROOT="$SALES_RUN/site"
conf="$root/hosting/sales-apache.conf"
if [ "${1:-}" = stop ]; then
    apache2 -f "$conf" -k stop 2>/dev/null || true
    exit 0
fi
"$root/stubs/SqlServer/start.sh"
# The mail stand-in (started once for the machine), its certificate trusted by Mono for the
# workers (HOME=$SALES_RUN).
HOME="$SALES_RUN" "$root/stubs/Smtp/start.sh"
dotnet build "$root/SaleOrder/src/SaleOrder.vbproj" -v q -nologo
dotnet build "$root/SeldeLin/src/SeldeLin.vbproj" -v q -nologo
# Apache's workers run as www-data: they serve a copy of the site that they can read.
mkdir -p "$SALES_RUN" && rm -rf "$SALES_ROOT" && cp -r "$root/SalesWeb" "$SALES_ROOT"
cp "$root/stubs/ThickBox/thickbox.js" "$SALES_ROOT"   # the ThickBox stand-in that the booking pages load
[ -z "${SALES_ADD:-}" ] || cp -r $SALES_ADD "$SALES_ROOT"   # folders that join the site (start-mvc.sh)
chown -R www-data:www-data "$SALES_RUN"
apache2 -f "$conf" -k start
for i in $(seq 60); do
    curl -s -o /dev/null "http://127.0.0.1:$SALES_PORT/default.aspx" && exit 0
    sleep 1
done
echo "the sales site did not answer; see $SALES_RUN/error.log" >&2
exit 1
