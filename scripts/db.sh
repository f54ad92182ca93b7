#!/usr/bin/env bash
# Starts a private MariaDB (standing in for SQL Server) and loads the program's database into it.
#   scripts/db.sh [--fresh] [DATA_DIR] [PORT]
# It listens on 127.0.0.1:PORT (3307 by default) with its data in DATA_DIR (.run/db by default),
# creates the database "unistudent" and its login unistudent/unistudent when missing (anew with
# --fresh), and loads UniStudent/db/*.sql in order, which add only the tables and rows missing.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
FRESH=0
if [ "${1:-}" = "--fresh" ]; then FRESH=1; shift; fi
DATA=$(mkdir -p "${1:-$ROOT/.run/db}" && cd "${1:-$ROOT/.run/db}" && pwd)
PORT=${2:-3307}
SOCK=$DATA/mysqld.sock
SQL="mariadb --socket=$SOCK -uroot"

if ! mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$DATA/mysql" ]; then
    mariadb-install-db --user=root --datadir="$DATA" >"$DATA/install.log" 2>&1
  fi
  mariadbd --user=root --datadir="$DATA" --socket="$SOCK" --port="$PORT" --bind-address=127.0.0.1 \
    --pid-file="$DATA/mysqld.pid" --lower-case-table-names=1 --character-set-server=utf8mb4 \
    --collation-server=utf8mb4_unicode_ci --skip-log-bin --log-error="$DATA/mysqld.err" \
    >/dev/null 2>&1 </dev/null &
  for _ in $(seq 1 60); do
    mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break
    sleep 0.5
  done
fi

if [ $FRESH = 1 ]; then $SQL -e "DROP DATABASE IF EXISTS unistudent"; fi
$SQL -e "CREATE DATABASE IF NOT EXISTS unistudent CHARACTER SET utf8mb4 COLLATE utf8mb4_unicode_ci;
  CREATE USER IF NOT EXISTS 'unistudent'@'127.0.0.1' IDENTIFIED BY 'unistudent';
  CREATE USER IF NOT EXISTS 'unistudent'@'localhost' IDENTIFIED BY 'unistudent';
  GRANT ALL ON unistudent.* TO 'unistudent'@'127.0.0.1';
  GRANT ALL ON unistudent.* TO 'unistudent'@'localhost';"
# The files only add what is missing (CREATE ... IF NOT EXISTS, INSERT IGNORE), so they load every time.
for f in "$ROOT"/UniStudent/db/*.sql; do
  $SQL unistudent < "$f"
done
echo "MariaDB on 127.0.0.1:$PORT, data in $DATA"
