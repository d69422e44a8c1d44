#!/usr/bin/env bash
# Builds and runs the tests under Mono, with the SQL Server stand-in on a new, empty database.
set -euo pipefail
cd "$(dirname "$0")"
source stubs/start-sql-server.sh "$(mktemp -d)/test.db" src/schema.sql
dotnet build tests -t:Test -nologo
