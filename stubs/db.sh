#!/usr/bin/env bash
# Stand-in for the host's SQL Server: starts Debian's PostgreSQL 15 on 127.0.0.1 if it is down,
# creates the role and (anew) the database, and loads the schema files:
# stubs/sql/*.sql (compatibility objects and the framework stand-in's tables), then src/schema/*.sql.
# Usage: stubs/db.sh [database]   (default: garlaren)
set -euo pipefail
cd "$(dirname "$0")/.."
DB="${1:-garlaren}"
if ! pg_lsclusters -h 2>/dev/null | grep -q "^15 *main .*online"; then
  pg_lsclusters -h | grep -q "^15 *main" || pg_createcluster 15 main >/dev/null
  rm -f /var/run/postgresql/.s.PGSQL.5432.lock  # left by a postmaster that is gone (its pid may now be another process's)
  pg_ctlcluster 15 main start
fi
for i in $(seq 1 30); do pg_isready -q -h 127.0.0.1 && break; sleep 1; done
as_pg() { if [ "$(id -un)" = postgres ]; then "$@"; else su postgres -c "$(printf '%q ' "$@")"; fi; }
as_pg psql -qtA -c "DO \$\$BEGIN IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname='garlaren') THEN CREATE ROLE garlaren LOGIN SUPERUSER PASSWORD 'garlaren'; END IF; END\$\$;" >/dev/null
export PGPASSWORD=garlaren
psql -q -h 127.0.0.1 -U garlaren -d postgres -c "DROP DATABASE IF EXISTS $DB WITH (FORCE)" -c "CREATE DATABASE $DB" >/dev/null
for f in stubs/sql/*.sql src/schema/*.sql; do
  psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U garlaren -d "$DB" -f "$f" >/dev/null
done
echo "database $DB ready on 127.0.0.1"
