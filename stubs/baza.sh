#!/bin/bash
# Stand-in database: starts the machine's PostgreSQL and makes the database jk_paczki anew from
# baza.sql, owned by the login jk (password jk) that JK_BAZA_POLACZENIE names in the README.
set -e
export PGOPTIONS="-c client_min_messages=warning"
pg_ctlcluster 15 main start >/dev/null 2>&1 || true
psql() { runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 "$@"; }
psql -c "DROP DATABASE IF EXISTS jk_paczki"
psql -tc "SELECT 1 FROM pg_roles WHERE rolname = 'jk'" | grep -q 1 || psql -c "CREATE ROLE jk LOGIN PASSWORD 'jk'"
psql -c "CREATE DATABASE jk_paczki OWNER jk"
PGPASSWORD=jk runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 -h localhost -U jk -d jk_paczki -f - < "$(dirname "$0")/baza.sql"
