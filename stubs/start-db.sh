#!/usr/bin/env bash
# Starts the database that the program's setting Connection (src/app.config, or the config file given) names:
# PostgreSQL 15, a role and database of that login, and the SQL Server stand-in (stubs/SqlServer) on 127.0.0.1 in
# front of it; on a new database, loads src/schema.sql through the stand-in. The stand-in keeps running; its log is
# in $TMPDIR.
set -eu
root=$(cd "$(dirname "$0")/.." && pwd)
connection=$(grep -o 'Data Source=[^<]*' "${1:-$root/src/app.config}")
field() { echo "$connection" | tr ';' '\n' | sed -n "s/^$1=//p"; }
port=$(field "Data Source" | sed -n 's/.*,//p'); port=${port:-1433}
user=$(field "User ID"); password=$(field "Password"); database=$(field "Initial Catalog")

if ! pg_ctlcluster 15 main status >/dev/null 2>&1; then
  # A socket lock left by a server that no longer runs stops the start when its PID now belongs to another process.
  rm -f /var/run/postgresql/.s.PGSQL.*
  install -d -o postgres -g postgres -m 2775 /var/run/postgresql
  pg_ctlcluster 15 main start
fi
psql_admin() { su postgres -c "psql -v ON_ERROR_STOP=1 -qtA $*"; }
[ -n "$(psql_admin "-c \"SELECT 1 FROM pg_roles WHERE rolname='$user'\"")" ] ||
  psql_admin "-c \"CREATE ROLE $user LOGIN PASSWORD '$password'\""
new=no
if [ -z "$(psql_admin "-c \"SELECT 1 FROM pg_database WHERE datname='$database'\"")" ]; then
  psql_admin "-c \"CREATE DATABASE $database OWNER $user\""; new=yes
fi

dotnet build -v q -nologo "$root/stubs/SqlServer" >/dev/null
if ! (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; then
  nohup dotnet "$root/stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll" "$port" >"${TMPDIR:-/tmp}/sqlserver-standin.log" 2>&1 &
  for _ in $(seq 50); do (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null && break; sleep 0.2; done
fi
if [ $new = yes ]; then
  dotnet "$root/stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll" load "$root/src/schema.sql" "$connection"
fi
echo "database ready: $database on 127.0.0.1,$port"
