#!/bin/bash
# Starts this machine's PostgreSQL if it is not running, creates the role and the database named
# in $1 (default h0322ws) if they are missing, and loads db/*.sql into it in name order.
# Loading twice does no harm: every file is idempotent.
set -e
DB=${1:-h0322ws}
DIR=$(cd "$(dirname "$0")" && pwd)
asroot() { if [ "$(id -u)" = 0 ]; then su postgres -c "$1"; else sudo -u postgres sh -c "$1"; fi; }
if ! pg_isready -q -h 127.0.0.1; then
  VER=$(ls /usr/lib/postgresql | sort -V | tail -1)
  pg_ctlcluster "$VER" main start
  for i in $(seq 30); do pg_isready -q -h 127.0.0.1 && break; sleep 1; done
fi
asroot "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='h0322ws'\" | grep -q 1 || psql -qc \"CREATE ROLE h0322ws LOGIN PASSWORD 'h0322ws'\""
asroot "psql -tAc \"SELECT 1 FROM pg_database WHERE datname='$DB'\" | grep -q 1 || createdb -O h0322ws $DB"
for f in "$DIR"/*.sql; do
  PGPASSWORD=h0322ws psql -q -h 127.0.0.1 -U h0322ws -d "$DB" -v ON_ERROR_STOP=1 -f "$f" >/dev/null
done
