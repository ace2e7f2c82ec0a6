#!/bin/bash
# Stand-in database: starts the machine's PostgreSQL and makes the database named by the first
# argument (jk_paczki where none is given) from baza.sql where it does not exist yet; with --nowa
# it is made anew. Its owner is the login jk, password jk, as JK_BAZA_POLACZENIE names it.
set -e
export PGOPTIONS="-c client_min_messages=warning"
baza=${1:-jk_paczki}
pg_ctlcluster 15 main start >/dev/null 2>&1 || true
psql() { runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 "$@"; }
[ "$2" = "--nowa" ] && psql -c "DROP DATABASE IF EXISTS $baza"
psql -tc "SELECT 1 FROM pg_database WHERE datname = '$baza'" | grep -q 1 && exit 0
psql -tc "SELECT 1 FROM pg_roles WHERE rolname = 'jk'" | grep -q 1 || psql -c "CREATE ROLE jk LOGIN PASSWORD 'jk'"
psql -c "CREATE DATABASE $baza OWNER jk"
PGPASSWORD=jk runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 -h localhost -U jk -d "$baza" -f - < "$(dirname "$0")/baza.sql"
