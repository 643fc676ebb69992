#!/usr/bin/env bash
# Stand-in for the ERP's SQL Server: starts a private PostgreSQL 15 cluster on this machine
# (its own data folder, localhost, port 55432) and loads cdn.sql into the database cdn_firma,
# fresh each time it is run. "start.sh stop" only stops it.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
bin=/usr/lib/postgresql/15/bin
port=55432
data=${JK_BAZA_DANE:-/tmp/jkopt2jpk3-baza}
jako() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else "$@"; fi; }

if [ -f "$data/PG_VERSION" ]; then jako "$bin/pg_ctl" -D "$data" -m fast stop >/dev/null 2>&1 || true; fi
[ "${1:-}" = stop ] && exit 0
rm -rf "$data"; mkdir -p "$data"
[ "$(id -u)" = 0 ] && chown postgres "$data"
jako "$bin/initdb" -D "$data" -U postgres -A trust -E UTF8 --locale=C.UTF-8 >/dev/null
jako "$bin/pg_ctl" -D "$data" -l "$data/serwer.log" -w \
  -o "-p $port -k $data -c listen_addresses=127.0.0.1" start >/dev/null
psql -q -h localhost -p $port -U postgres -d postgres -c "CREATE DATABASE cdn_firma"
psql -q -v ON_ERROR_STOP=1 -h localhost -p $port -U postgres -d cdn_firma -f "$here/cdn.sql"
echo "baza: cdn_firma on localhost:$port"
