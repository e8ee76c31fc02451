#!/usr/bin/env bash
# Starts PostgreSQL and, where the database "mrd" is missing, creates it with its role and loads schema.sql and seed.sql.
set -e
cd "$(dirname "$0")"
cluster=$(pg_lsclusters -h | head -n 1 | awk '{print $1 " " $2}')
pg_ctlcluster $cluster start 2>/dev/null || true
psql_pg() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -q "$@"; }
if ! psql_pg -tAc "SELECT 1 FROM pg_database WHERE datname = 'mrd'" | grep -q 1; then
    psql_pg -c "DO \$\$ BEGIN IF NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'mrd') THEN CREATE ROLE mrd LOGIN PASSWORD 'mrd'; END IF; END \$\$"
    psql_pg -c "CREATE DATABASE mrd OWNER mrd"
    psql_pg -d mrd -c "CREATE EXTENSION IF NOT EXISTS pgcrypto"
    PGOPTIONS="-c client_min_messages=warning" PGPASSWORD=mrd psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U mrd -d mrd -f schema.sql -f seed.sql
fi
