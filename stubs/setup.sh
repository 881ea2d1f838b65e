#!/usr/bin/env bash
# Stand-in for the Oracle server, which can't be had here: installs what is missing from Debian's
# packages, starts PostgreSQL on localhost, creates the login role DEMO (password demo) with its
# database, loads oracle.sql and registers the ODBC driver from odbcinst.ini. Safe to run twice.
set -euo pipefail
cd "$(dirname "$0")"

missing=$(for p in mono-devel xvfb xauth unixodbc odbc-postgresql postgresql; do
    dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y $missing
fi

version=$(ls /etc/postgresql | sort -n | tail -n 1)
pg_ctlcluster "$version" main status >/dev/null || pg_ctlcluster "$version" main start

sql() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtA "$@"; }
[ -n "$(sql -c "SELECT 1 FROM pg_roles WHERE rolname = 'DEMO'")" ] ||
    sql -c "CREATE ROLE \"DEMO\" LOGIN PASSWORD 'demo'"
[ -n "$(sql -c "SELECT 1 FROM pg_database WHERE datname = 'DEMO'")" ] ||
    sql -c "CREATE DATABASE \"DEMO\" OWNER \"DEMO\""
sql -d DEMO < oracle.sql
sql -c "ALTER ROLE \"DEMO\" IN DATABASE \"DEMO\" SET search_path = public, oracle"

odbcinst -i -d -f odbcinst.ini >/dev/null
