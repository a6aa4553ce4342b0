#!/usr/bin/env bash
# Starts PostgreSQL on this machine and creates the database named by $1 (default sytavan) with
# the schema (src/schema.sql) and the demo data (stubs/demo.sql) where it is missing.
# With --fresh the database is dropped and made again.
set -e
cd "$(dirname "$0")"
DB=${1:-sytavan}
# A socket lock left by a server that is no longer running (e.g. after a restart) is removed first.
pg_lsclusters -h | grep -q online || { rm -f /var/run/postgresql/.s.PGSQL.5432.lock; pg_ctlcluster 15 main start; }
q() { su postgres -c "psql -tAc \"$1\""; }
q "select 1 from pg_roles where rolname='sytavan'" | grep -q 1 || q "create role sytavan login password 'sytavan' createdb"
[ "$2" = "--fresh" ] && su postgres -c "dropdb --if-exists $DB"
if ! q "select 1 from pg_database where datname='$DB'" | grep -q 1; then
  su postgres -c "createdb -O sytavan $DB"
  PGPASSWORD=sytavan psql -h localhost -U sytavan -d "$DB" -v ON_ERROR_STOP=1 -q -f src/schema.sql -f stubs/demo.sql
fi
