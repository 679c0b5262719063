#!/usr/bin/env bash
# Starts the local PostgreSQL that stands in for SQL Server (Debian's postgresql 15, data in .pgdata/, on 127.0.0.1
# at the port of PLANMAN/src/App.config) and loads the schema PLANMAN/db through the stand-in provider.
# Idempotent: a running server is kept; the database is (re)created and loaded only when it is missing, when the
# schema files (or the function translation) changed since the last load, or with --reset.
set -euo pipefail
cd "$(dirname "$0")/.."
root=$(pwd)
bin=/usr/lib/postgresql/15/bin
data="$root/.pgdata"
port=$(grep -o 'Port=[0-9]*' PLANMAN/src/App.config | head -1 | cut -d= -f2)
db=$(grep -o 'Database=[A-Za-z0-9_]*' PLANMAN/src/App.config | head -1 | cut -d= -f2)
user=$(grep -o 'Username=[A-Za-z0-9_]*' PLANMAN/src/App.config | head -1 | cut -d= -f2)
port=${port:-55432}; db=${db:-planman}; user=${user:-planman}
reset=0; [ "${1:-}" = "--reset" ] && reset=1

# one db.sh at a time (several programs may start it together)
# (the server must not inherit fd 9, see the pg_ctl line; a stuck lock is given up after 5 minutes)
exec 9>"/tmp/planman-db-$port.lock"
flock -w 300 9 || echo "db.sh: another db.sh holds the lock for 5 minutes; going on" >&2

# PostgreSQL refuses to run as root: run its programs as the postgres user then.
as_pg() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }

if [ ! -x "$bin/initdb" ]; then echo "db.sh: PostgreSQL 15 is missing (apt-get install postgresql)" >&2; exit 1; fi
if [ ! -f "$data/PG_VERSION" ]; then
  mkdir -p "$data"
  [ "$(id -u)" = 0 ] && chown postgres: "$data"
  as_pg "$bin/initdb" -D "$data" -U "$user" --auth=trust -E UTF8 --locale=C.UTF-8 >/dev/null
fi
if ! as_pg "$bin/pg_ctl" -D "$data" status >/dev/null 2>&1; then
  as_pg "$bin/pg_ctl" -D "$data" -l "$data/server.log" -w \
    -o "-p $port -c listen_addresses=127.0.0.1 -c unix_socket_directories=''" start >/dev/null 9>&-
fi

psql() { as_pg "$bin/psql" -h 127.0.0.1 -p "$port" -U "$user" -v ON_ERROR_STOP=1 -qtA "$@"; }
stamp=$(cat PLANMAN/db/*.sql stubs/SqlServer/TSqlFunctions.vb 2>/dev/null | sha1sum | cut -c1-40)
exists=$(psql -d postgres -c "SELECT 1 FROM pg_database WHERE datname = '$db'")
loaded=""
if [ "$exists" = 1 ]; then
  loaded=$(psql -d "$db" -c "SELECT obj_description('public'::regnamespace, 'pg_namespace')" 2>/dev/null || true)
fi
if [ "$reset" = 1 ] || [ "$exists" != 1 ] || [ "$loaded" != "$stamp" ]; then
  [ "$exists" = 1 ] && psql -d postgres -c "DROP DATABASE \"$db\" WITH (FORCE)"
  psql -d postgres -c "CREATE DATABASE \"$db\" TEMPLATE template0 ENCODING 'UTF8'"
  loader=stubs/SqlServer/bin/Debug/SqlServer.exe
  [ -f "$loader" ] || dotnet build stubs/SqlServer/SqlServer.vbproj -nologo -v q >/dev/null
  mono "$loader" "Host=127.0.0.1;Port=$port;Database=$db;Username=$user" PLANMAN/db ||
    echo "db.sh: some schema batches failed (see above)" >&2
  psql -d "$db" -c "COMMENT ON SCHEMA public IS '$stamp'"
fi
echo "db.sh: PostgreSQL on 127.0.0.1:$port, database $db"
