#!/usr/bin/env bash
# Starts PostgreSQL (Debian's cluster 15/main) and loads the stand-in Optima database, stubs/optima.sql,
# as the role and database "optima" that App.config names.
set -e
pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
as_postgres() { su postgres -c "psql -tAc \"$1\""; }
[ "$(as_postgres "select 1 from pg_roles where rolname = 'optima'")" = 1 ] || as_postgres "create role optima login password 'optima'"
[ "$(as_postgres "select 1 from pg_database where datname = 'optima'")" = 1 ] || as_postgres "create database optima owner optima"
PGPASSWORD=optima psql -h localhost -U optima -d optima -q -v ON_ERROR_STOP=1 -f "$(dirname "$0")/optima.sql"
