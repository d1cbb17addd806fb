#!/bin/sh
# Makes the lake database on the local PostgreSQL server: starts the server if it is not running
# (the Debian cluster 15/main, else a cluster made with initdb in /var/tmp/limno-pg), creates the
# login role and, if the database is missing, creates it from schema.sql, reports.sql and seed.sql.
# Usage: db/setup.sh [dbname]. The role, password and port come from LIMNO_DB_USER,
# LIMNO_DB_PASSWORD, LIMNO_DB_PORT (defaults limno, limno, 5432); the database from the argument,
# else LIMNO_DB_NAME, else limno. Starting the server or creating the role needs root or postgres.
set -e
DIR=$(cd "$(dirname "$0")" && pwd)
DB=${1:-${LIMNO_DB_NAME:-limno}}
ROLE=${LIMNO_DB_USER:-limno}
PASS=${LIMNO_DB_PASSWORD:-limno}
PORT=${LIMNO_DB_PORT:-5432}
SOCK=/var/run/postgresql

as_postgres() {
    if [ "$(id -u)" = 0 ]; then su postgres -s /bin/sh -c "$*"; else sh -c "$*"; fi
}

if ! pg_isready -q -h 127.0.0.1 -p "$PORT"; then
    if pg_lsclusters 2>/dev/null | grep -q "^15 *main *$PORT "; then
        pg_ctlcluster 15 main start
    else
        PGDIR=/var/tmp/limno-pg
        SOCK=$PGDIR
        BIN=$(ls -d /usr/lib/postgresql/*/bin | tail -1)
        if [ ! -f "$PGDIR/PG_VERSION" ]; then
            mkdir -p "$PGDIR"
            [ "$(id -u)" = 0 ] && chown postgres "$PGDIR"
            as_postgres "$BIN/initdb -D $PGDIR -A scram-sha-256 --auth-local=trust -U postgres >/dev/null"
        fi
        as_postgres "$BIN/pg_ctl -D $PGDIR -l $PGDIR/log -o '-c listen_addresses=127.0.0.1 -p $PORT -c unix_socket_directories=$PGDIR' start >/dev/null"
    fi
    for i in 1 2 3 4 5 6 7 8 9 10; do pg_isready -q -h 127.0.0.1 -p "$PORT" && break; sleep 1; done
fi
[ -d "$SOCK" ] || SOCK=/var/tmp/limno-pg

# The role may create databases, so later databases need no superuser.
if ! PGPASSWORD=$PASS psql -h 127.0.0.1 -p "$PORT" -U "$ROLE" -d postgres -qtAc "SELECT 1" >/dev/null 2>&1; then
    as_postgres "psql -h $SOCK -p $PORT -U postgres -d postgres -qc \"DO \\\$\\\$ BEGIN IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = '$ROLE') THEN CREATE ROLE $ROLE LOGIN CREATEDB; END IF; END \\\$\\\$; ALTER ROLE $ROLE PASSWORD '$PASS';\""
fi

export PGPASSWORD=$PASS
if [ -z "$(psql -h 127.0.0.1 -p "$PORT" -U "$ROLE" -d postgres -qtAc "SELECT 1 FROM pg_database WHERE datname = '$DB'")" ]; then
    psql -h 127.0.0.1 -p "$PORT" -U "$ROLE" -d postgres -qc "CREATE DATABASE \"$DB\"" -c "ALTER DATABASE \"$DB\" SET datestyle = 'ISO, MDY'"
    for f in schema.sql reports.sql seed.sql; do
        [ -f "$DIR/$f" ] && psql -h 127.0.0.1 -p "$PORT" -U "$ROLE" -d "$DB" -q -v ON_ERROR_STOP=1 -f "$DIR/$f" >/dev/null
    done
    echo "Created database $DB on 127.0.0.1:$PORT (role $ROLE)."
else
    echo "Database $DB exists on 127.0.0.1:$PORT."
fi
