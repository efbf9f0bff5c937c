#!/usr/bin/env bash
# Starts the project's own MariaDB (own datadir, 127.0.0.1, port CURRIC_DB_PORT) and loads
# db/curric.sql into a fresh database "curric". Used by README, tests and .ci/run alike.
# Source it (". db/start.sh") or run it; it exports ODBCINI so the DSNs of db/odbc.ini resolve.
set -e
DB_DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
PORT="${CURRIC_DB_PORT:-3407}"
DATA="${CURRIC_DB_DATA:-/tmp/curric-mariadb}"
SOCK="$DATA/mysqld.sock"
export ODBCINI="${ODBCINI:-$DB_DIR/odbc.ini}"
if ! mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$DATA/mysql" ]; then
    mkdir -p "$DATA"
    mariadb-install-db --no-defaults --user=root --datadir="$DATA" --auth-root-authentication-method=normal >/dev/null
  fi
  mariadbd --no-defaults --user=root --datadir="$DATA" --socket="$SOCK" --port="$PORT" \
    --bind-address=127.0.0.1 --lower-case-table-names=1 \
    --sql-mode="NO_BACKSLASH_ESCAPES,STRICT_TRANS_TABLES,NO_ENGINE_SUBSTITUTION" \
    --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
    --pid-file="$DATA/mysqld.pid" --log-error="$DATA/error.log" >/dev/null 2>&1 &
  for i in $(seq 60); do
    mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break
    sleep 1
  done
fi
mariadb --socket="$SOCK" -uroot <<SQL
DROP DATABASE IF EXISTS curric;
CREATE DATABASE curric CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'curric'@'127.0.0.1' IDENTIFIED BY 'curric';
CREATE USER IF NOT EXISTS 'curric'@'localhost' IDENTIFIED BY 'curric';
GRANT ALL ON curric.* TO 'curric'@'127.0.0.1';
GRANT ALL ON curric.* TO 'curric'@'localhost';
DROP DATABASE IF EXISTS curric_origem;
CREATE DATABASE curric_origem CHARACTER SET utf8mb4;
GRANT ALL ON curric_origem.* TO 'curric'@'127.0.0.1';
GRANT ALL ON curric_origem.* TO 'curric'@'localhost';
SQL
mariadb --socket="$SOCK" -uroot --default-character-set=utf8mb4 curric < "$DB_DIR/curric.sql"
# The import's source database (DSN CURRIC_ORIGEM), empty tables.
mariadb --socket="$SOCK" -uroot --default-character-set=utf8mb4 curric_origem < "$DB_DIR/origem.sql"
# Lists the DSNs of odbc.ini under HKLM\SOFTWARE\ODBC\ODBC.INI of Mono's registry (one folder per
# key; f76Login lists them there as Windows keeps them).
REG="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/odbc/odbc.ini"
for dsn in $(sed -n 's/^\[\(.*\)\]$/\1/p' "$ODBCINI"); do mkdir -p "$REG/$dsn"; done
