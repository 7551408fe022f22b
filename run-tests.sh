#!/usr/bin/env bash
# Builds every project of Syrono.sln and runs all tests (net48, under Mono) against a fresh
# database on the SQL Server stand-in, the sales web site, the MVC web and the Web API, which it
# starts and stops.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build Syrono.sln
stubs/SqlServer/start.sh --reset
trap 'hosting/start-webapi.sh stop; hosting/start-mvc.sh stop; hosting/start-sales.sh stop; stubs/Smtp/stop.sh; stubs/SqlServer/stop.sh >/dev/null' EXIT
hosting/start-sales.sh
hosting/start-mvc.sh
hosting/start-webapi.sh
dotnet test Syrono.sln --no-build
