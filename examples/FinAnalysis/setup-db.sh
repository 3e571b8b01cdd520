#!/bin/bash
# Makes the example's database ($GALRIRIX_DB, else galririx_fa): 006's schema (its setup-db.sh starts
# PostgreSQL and recreates the database), then the analysis in fa.sql.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
export GALRIRIX_DB="${GALRIRIX_DB:-galririx_fa}"
# 006's script also writes 005's settings file; the FA parts do not read it, so it goes to a throwaway folder
# and the user's own settings keep their database.
XDG_CONFIG_HOME="$(mktemp -d)" bash "$here/../../006_GALRIRIXAMAData/sql/setup-db.sh"
PGPASSWORD=galririx psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U galririx -d "$GALRIRIX_DB" -f "$here/fa.sql"
