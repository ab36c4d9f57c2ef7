#!/usr/bin/env bash
# Builds, tests and starts Production Management 3.0 on Linux (see README.md).
#   bash build.sh build   builds every project of SelmeVia0.sln
#   bash build.sh db      starts PostgreSQL and the SQL Server stand-in, applies the schema to an empty database
#                         (stand-in's log: ${TMPDIR:-/tmp}/pm-sqlserver-$PM_TDS_PORT.log)
#   bash build.sh test    build + db + every test project (under Xvfb when there is no DISPLAY)
#   bash build.sh start   build + db + the program itself
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PG_BIN=${PM_PG_BIN:-$(ls -d /usr/lib/postgresql/*/bin 2>/dev/null | sort -V | tail -1)}
export PM_PGPORT=${PM_PGPORT:-55432}
export PM_PGDATA=${PM_PGDATA:-/var/tmp/pm-pgdata-$PM_PGPORT}
export PM_TDS_PORT=${PM_TDS_PORT:-14330}
export PM_CATALOG=${PM_CATALOG:-PM}
export MONO_IOMAP=all

as_postgres() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }

build() { dotnet build SelmeVia0.sln -nologo -v q -clp:ErrorsOnly; }

start_postgres() {
  if ! as_postgres "$PG_BIN/pg_isready" -q -h 127.0.0.1 -p "$PM_PGPORT"; then
    if [ ! -s "$PM_PGDATA/PG_VERSION" ]; then
      mkdir -p "$PM_PGDATA"; [ "$(id -u)" = 0 ] && chown postgres "$PM_PGDATA"
      as_postgres "$PG_BIN/initdb" -D "$PM_PGDATA" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >/dev/null
    fi
    as_postgres "$PG_BIN/pg_ctl" -D "$PM_PGDATA" -l "$PM_PGDATA/server.log" -w \
      -o "-p $PM_PGPORT -k /tmp -c listen_addresses=127.0.0.1" start >/dev/null
  fi
}

SQLSERVER=$ROOT/stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll
psql_pm() { "$PG_BIN/psql" -h 127.0.0.1 -p "$PM_PGPORT" -U postgres -tAq "$@"; }
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$PM_TDS_PORT") 2>/dev/null; }

# The SQL Server stand-in (stubs/SqlServer), in the background, logging to a file.
start_sqlserver() {
  [ -f "$SQLSERVER" ] || dotnet build stubs/SqlServer -nologo -v q -clp:ErrorsOnly
  listening && return
  setsid dotnet "$SQLSERVER" "$PM_TDS_PORT" >"${TMPDIR:-/tmp}/pm-sqlserver-$PM_TDS_PORT.log" 2>&1 </dev/null &
  for _ in $(seq 100); do listening && return; sleep 0.2; done
  echo "the SQL Server stand-in did not start" >&2; return 1
}

# PostgreSQL, the database $PM_CATALOG, the stand-in; the schema (through the stand-in) into an empty database.
db() {
  start_postgres
  [ "$(psql_pm -d postgres -c "SELECT 1 FROM pg_database WHERE datname = '$PM_CATALOG'")" = 1 ] \
    || psql_pm -d postgres -c "CREATE DATABASE \"$PM_CATALOG\""
  start_sqlserver
  local tables; tables=$(psql_pm -d "$PM_CATALOG" -c "SELECT count(*) FROM information_schema.tables WHERE table_schema = 'public'")
  if [ "$tables" = 0 ] && ls 002_SelmeVia0/src/Database/*.sql >/dev/null 2>&1; then
    dotnet "$SQLSERVER" apply "$PM_TDS_PORT" "$PM_CATALOG" 002_SelmeVia0/src/Database/*.sql
  fi
}

# The program reads and writes numbers and dates as on the Italian machines it was made for.
italian() { LANG=it_IT.UTF-8 LC_ALL=it_IT.UTF-8 "$@"; }

run_tests() {
  local wrap=(); [ -z "${DISPLAY:-}" ] && wrap=(xvfb-run -a -s "-screen 0 1280x1024x24")
  # One test project after the other: both use the same database.
  local rc=0 t
  for t in 001_EVNODORControls/tests/*.csproj 002_SelmeVia0/tests/*.vbproj; do
    DOTNET_CLI_UI_LANGUAGE=en italian "${wrap[@]}" dotnet test "$t" --no-build -nologo || rc=1
  done
  return $rc
}

start() {
  local wrap=(); [ -z "${DISPLAY:-}" ] && wrap=(xvfb-run -a -s "-screen 0 1280x1024x24")
  cd "$ROOT/002_SelmeVia0/src/bin/Debug/net48"
  italian "${wrap[@]}" mono SelmeVia0.exe
}

case "${1:-build}" in
  build) build ;;
  db) db ;;
  test) build; db; run_tests ;;
  start) build; db; start ;;
  *) echo "usage: bash build.sh build|db|test|start" >&2; exit 2 ;;
esac
