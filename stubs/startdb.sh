#!/usr/bin/env bash
# Stand-in for the company's SQL Server: starts the local PostgreSQL cluster, (re)creates the
# database named by $1 (salesanal by default) for the role salesanal, and loads the schema, the
# T-SQL built-ins and, unless --empty follows the name, the sample data. Run as root.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
db=${1:-salesanal}
pg_ctlcluster 15 main start >/dev/null 2>&1 || pg_ctlcluster 15 main status >/dev/null
su postgres -c "psql -v ON_ERROR_STOP=1 -q" <<SQL
do \$\$ begin
    if not exists (select from pg_roles where rolname = 'salesanal') then
        create role salesanal login password 'salesanal';
    end if;
end \$\$;
set client_min_messages = warning;
drop database if exists $db;
create database $db owner salesanal;
SQL
files=("$here/../src/schema.sql" "$here/tsql-functions.sql")
[ "${2:-}" = --empty ] || files+=("$here/sample-data.sql")
for f in "${files[@]}"; do
    PGPASSWORD=salesanal psql -h 127.0.0.1 -U salesanal -d "$db" -v ON_ERROR_STOP=1 -q -f "$f"
done
echo "database $db ready"
