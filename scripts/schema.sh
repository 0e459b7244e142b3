#!/bin/bash
# Loads the base schema (001_DigitalData/src/Database/obrator-base-v1.sql, database version 1) into the database
# 'obrator' of the private MariaDB (scripts/db.sh) when that database has no tables yet. The program's own migration
# upgrades it at start. Settings: OBRATOR_DATA (default ~/.obrator), OBRATOR_DB (default obrator).
cd "$(dirname "$0")/.."
SOCK="${OBRATOR_DATA:-$HOME/.obrator}/mariadb/mysqld.sock"
DB="${OBRATOR_DB:-obrator}"
SCHEMA=001_DigitalData/src/Database/obrator-base-v1.sql
if [ ! -f "$SCHEMA" ]; then
  echo "schema.sh: $SCHEMA is not there yet; database '$DB' left as it is" >&2
  exit 0
fi
mariadb --socket="$SOCK" -uroot -e "CREATE DATABASE IF NOT EXISTS \`$DB\`" || exit 1
tables=$(mariadb --socket="$SOCK" -uroot -N -e \
  "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = '$DB'") || exit 1
if [ "$tables" = "0" ]; then
  mariadb --socket="$SOCK" -uroot "$DB" < "$SCHEMA" || { echo "schema.sh: loading $SCHEMA failed" >&2; exit 1; }
  echo "schema.sh: base schema loaded into '$DB'"
fi
