#!/usr/bin/env bash
# Database side: points host name "server" at this machine, starts PostgreSQL, creates each part's
# database from the schema file in its src/ (NNN_part/src/<database>.sql) and starts the SQL Server
# stand-in (stubs/sqlserver) on 127.0.0.1:1433.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
run=$top/.run
mkdir -p "$run"
grep -qE '^127\.0\.0\.1[[:space:]]+server([[:space:]]|$)' /etc/hosts || echo '127.0.0.1 server' >> /etc/hosts
pg_ctlcluster "$(ls /etc/postgresql | sort -n | tail -1)" main start 2>/dev/null || true
me=$(id -un)
runuser -u postgres -- psql -tAc "select 1 from pg_roles where rolname='$me'" | grep -q 1 || runuser -u postgres -- createuser -s "$me"
for schema in "$top"/0*/src/*.sql; do
  db=$(basename "$schema" .sql)
  if ! psql -d postgres -tAc "select 1 from pg_database where datname='$db'" | grep -q 1; then
    createdb "$db"
    psql -q -v ON_ERROR_STOP=1 -d "$db" -f "$schema"
  fi
done
if ! (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null; then
  dotnet build -v q "$top/stubs/sqlserver/sqlserver.csproj" > "$run/sqlserver-build.log"
  nohup dotnet "$top/stubs/sqlserver/bin/Debug/net10.0/sqlserver.dll" > "$run/sqlserver.log" 2>&1 &
  echo $! > "$run/sqlserver.pid"
  for _ in $(seq 100); do (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.2; done
fi
(echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null || { echo "SQL Server stand-in did not start: see $run/sqlserver.log"; exit 1; }
