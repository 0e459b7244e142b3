#!/bin/bash
# Starts a private MariaDB on localhost for the program and its tests (data outside the repo),
# with lower_case_table_names=1, and creates the database 'obrator' and its user when absent.
# Settings: OBRATOR_DATA (default ~/.obrator), OBRATOR_DB_PORT (default 3306).
set -e
DATA="${OBRATOR_DATA:-$HOME/.obrator}/mariadb"
PORT="${OBRATOR_DB_PORT:-3306}"
SOCK="$DATA/mysqld.sock"
mkdir -p "$DATA"
if mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; then exit 0; fi
if [ ! -d "$DATA/db/mysql" ]; then
  mariadb-install-db --datadir="$DATA/db" --user="$(whoami)" --auth-root-authentication-method=socket \
    --lower-case-table-names=1 >"$DATA/install.log" 2>&1
fi
(mariadbd --no-defaults --datadir="$DATA/db" --socket="$SOCK" --port="$PORT" --bind-address=127.0.0.1 \
  --lower-case-table-names=1 --user="$(whoami)" --pid-file="$DATA/mysqld.pid" \
  --log-error="$DATA/error.log" --max-connections=500 >/dev/null 2>&1 &)
for i in $(seq 1 60); do
  mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break
  sleep 0.5
done
mariadb --socket="$SOCK" -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS obrator;
CREATE USER IF NOT EXISTS 'obrator'@'localhost' IDENTIFIED BY 'obrator';
CREATE USER IF NOT EXISTS 'obrator'@'127.0.0.1' IDENTIFIED BY 'obrator';
GRANT ALL PRIVILEGES ON *.* TO 'obrator'@'localhost' WITH GRANT OPTION;
GRANT ALL PRIVILEGES ON *.* TO 'obrator'@'127.0.0.1' WITH GRANT OPTION;
FLUSH PRIVILEGES;
SQL
