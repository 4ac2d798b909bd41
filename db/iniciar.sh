#!/usr/bin/env bash
# Starts a local MariaDB on 127.0.0.1:3306 if none answers there, creates the database and its
# user (as the program's settings name them) and loads db/schema.sql.
set -e
DB=${DB_NAME:-comunicacion}
DIR=${DB_DIR:-/tmp/modcomunicacion-db}
sock=$DIR/sock
if ! (exec 3<>/dev/tcp/127.0.0.1/3306) 2>/dev/null; then
  mkdir -p "$DIR"
  [ -d "$DIR/data/mysql" ] || mariadb-install-db --user=root --datadir="$DIR/data" >/dev/null
  (mariadbd --user=root --datadir="$DIR/data" --socket="$sock" --port=3306 --bind-address=127.0.0.1 >"$DIR/log" 2>&1 &)
  for i in $(seq 60); do mariadb -S "$sock" -u root -e 'select 1' >/dev/null 2>&1 && break; sleep 1; done
fi
[ -S "$sock" ] || sock=/run/mysqld/mysqld.sock
mariadb -S "$sock" -u root <<SQL
CREATE DATABASE IF NOT EXISTS $DB CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'comunicacion'@'127.0.0.1' IDENTIFIED BY 'comunicacion';
GRANT ALL ON $DB.* TO 'comunicacion'@'127.0.0.1';
SQL
mariadb -S "$sock" -u root "$DB" < "$(dirname "$0")/schema.sql"
