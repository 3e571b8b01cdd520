#!/bin/bash
# Starts the local PostgreSQL and makes the example's database galririx_fa (role galririx_fa) from fa.sql.
cd "$(dirname "$0")"
pg_ctlcluster 15 main start 2>/dev/null || true
for i in $(seq 20); do pg_isready -q -h 127.0.0.1 && break; sleep 0.5; done
su postgres -c "psql -q -tc \"SELECT 1 FROM pg_roles WHERE rolname='galririx_fa'\" | grep -q 1 || psql -q -c \"CREATE ROLE galririx_fa LOGIN PASSWORD 'galririx_fa'\""
su postgres -c "psql -q -tc \"SELECT 1 FROM pg_database WHERE datname='galririx_fa'\" | grep -q 1 || createdb -O galririx_fa galririx_fa"
PGPASSWORD=galririx_fa psql -q -h 127.0.0.1 -U galririx_fa -d galririx_fa -f fa.sql
