#!/usr/bin/env bash
# Installs what is missing (Mono, libgdiplus, Xvfb, openbox, PostgreSQL), starts a local PostgreSQL on
# localhost:5433 (data in /tmp/icupdtadj-pg) and creates database $1 with the schema, the SQL
# Server stand-in and the demo rows, when it does not exist yet.
set -euo pipefail
cd "$(dirname "$0")/.."
db=$1
sudo=""; [ "$(id -u)" = 0 ] || sudo=sudo
need=()
for p in mono-devel libgdiplus xvfb xauth openbox postgresql; do dpkg -s $p >/dev/null 2>&1 || need+=($p); done
if [ ${#need[@]} -gt 0 ]; then
  $sudo apt-get update -q
  DEBIAN_FRONTEND=noninteractive $sudo apt-get install -y -q --no-install-recommends "${need[@]}"
fi
pgbin=$(ls -d /usr/lib/postgresql/*/bin | sort -V | tail -n 1)
pgdata=/tmp/icupdtadj-pg
as_pg=()
if [ "$(id -u)" = 0 ]; then as_pg=(runuser -u postgres --); fi
if [ ! -s $pgdata/PG_VERSION ]; then
  mkdir -p $pgdata
  if [ "$(id -u)" = 0 ]; then chown postgres $pgdata; fi
  "${as_pg[@]}" $pgbin/initdb -D $pgdata -U postgres --auth=trust >/dev/null
fi
if ! $pgbin/pg_isready -h localhost -p 5433 >/dev/null; then
  rm -f $pgdata/postmaster.pid # left by a machine that stopped without shutting the server down
  "${as_pg[@]}" $pgbin/pg_ctl -D $pgdata -l $pgdata/server.log -o "-p 5433 -k $pgdata -c listen_addresses=localhost" -w start >/dev/null
fi
psql=(psql -X -q -v ON_ERROR_STOP=1 -h localhost -p 5433 -U postgres)
if [ -z "$("${psql[@]}" -d postgres -tAc "select 1 from pg_database where datname='$db'")" ]; then
  "${psql[@]}" -d postgres -c "create database $db"
  "${psql[@]}" -d "$db" -f src/schema.sql -f stubs/sqlserver.sql -f example/demo.sql
fi
