#!/bin/sh
# Starts PostgreSQL on this machine, the stand-in for SQL Server, and creates the role and the
# database "serials" that SerialsDB's connection string names, loading serials.sql once.
set -e
here=$(cd "$(dirname "$0")" && pwd)
cd /
service postgresql start >/dev/null
admin() { runuser -u postgres -- psql -qAt -v ON_ERROR_STOP=1 -c "$1"; }
[ -n "$(admin "SELECT 1 FROM pg_roles WHERE rolname = 'serials'")" ] ||
    admin "CREATE ROLE serials LOGIN PASSWORD 'YOUR_PASSWORD'"
if [ -z "$(admin "SELECT 1 FROM pg_database WHERE datname = 'serials'")" ]; then
    admin "CREATE DATABASE serials OWNER serials"
    PGPASSWORD=YOUR_PASSWORD psql -q -v ON_ERROR_STOP=1 -h localhost -U serials -d serials -f "$here/serials.sql"
fi
