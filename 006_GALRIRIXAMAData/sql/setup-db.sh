#!/bin/bash
# Starts the local PostgreSQL 15 server, (re)creates the role and the database "galririx",
# loads schema.sql into it and puts settings.config where 005's settings read it. Run as root
# (CI) or as a user that may act as postgres. The data layer reaches it at 127.0.0.1:5432 as
# galririx/galririx.
set -e
db="${GALRIRIX_DB:-galririx}"   # another name keeps parallel runs apart (with their own XDG_CONFIG_HOME)
export PGOPTIONS='-c client_min_messages=warning'
here="$(cd "$(dirname "$0")" && pwd)"
# One setup at a time on this machine (several working copies share the server).
exec 9>/tmp/galririx-setup-db.lock
flock 9
pg_lsclusters -h 2>/dev/null | grep -q '^15 *main.*online' || pg_ctlcluster 15 main start 9>&-  # the server must not hold the lock
if [ "$(id -u)" = 0 ]; then as_pg="runuser -u postgres --"; else as_pg="sudo -u postgres"; fi
for i in 1 2 3 4 5 6 7 8 9 10; do $as_pg pg_isready -q && break; sleep 1; done
$as_pg psql -q -v ON_ERROR_STOP=1 -d postgres <<SQL
SELECT 'CREATE ROLE galririx LOGIN PASSWORD ''galririx'''
 WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'galririx') \\gexec
DROP DATABASE IF EXISTS $db WITH (FORCE);
CREATE DATABASE $db OWNER galririx ENCODING 'UTF8' TEMPLATE template0;
SQL
PGPASSWORD=galririx psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U galririx -d "$db" -f "$here/schema.sql" >/dev/null
# The settings file (DB type PG at 127.0.0.1); a file that already names PG and a database is kept.
cfg="${XDG_CONFIG_HOME:-$HOME/.config}/EvvoTo/AMA/settings.config"
mkdir -p "$(dirname "$cfg")" /tmp/galririx/files
grep -qs '<DBTYPE>PG</DBTYPE>' "$cfg" && grep -qs '<DBNAME>[^<[:space:]]' "$cfg" || sed "s|<DBNAME>galririx<|<DBNAME>$db<|" "$here/settings.config" > "$cfg"
echo "database $db loaded"
