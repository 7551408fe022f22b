#!/usr/bin/env bash
# Builds every project of Syrono.sln and runs all tests (net48, under Mono).
set -euo pipefail
cd "$(dirname "$0")"
dotnet test Syrono.sln
