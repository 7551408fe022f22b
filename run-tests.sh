#!/usr/bin/env bash
# Builds every project of Syrono.sln and runs all tests (net48, under Mono) against a fresh
# database on the SQL Server stand-in, which it starts and stops.
set -euo pipefail
cd "$(dirname "$0")"
stubs/SqlServer/start.sh --reset
trap 'stubs/SqlServer/stop.sh >/dev/null' EXIT
dotnet test Syrono.sln
