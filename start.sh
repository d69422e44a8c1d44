#!/usr/bin/env bash
# Starts the SQL Server stand-in on timeclock.db (made from src/schema.sql and employees.sql when it
# is new), then the time clock under Mono; the stand-in stops when the time clock closes.
set -euo pipefail
cd "$(dirname "$0")"
source stubs/start-sql-server.sh timeclock.db src/schema.sql employees.sql
dotnet build src -v q -nologo
mono src/bin/Debug/net48/ZENLENIX.exe
