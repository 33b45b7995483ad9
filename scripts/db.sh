#!/bin/bash
# Starts the private MariaDB server of belrefen on 127.0.0.1:3307 (data in .db/ of the project)
# when it is not running, and loads src/schema.sql into the database belrefen when it is not there yet.
set -e
cd "$(dirname "$0")/.."
DIR=$PWD/.db
SOCK=$DIR/mysqld.sock
SQL="mariadb --socket=$SOCK -uroot"
if ! mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$DIR/data/mysql" ]; then
    mkdir -p "$DIR"
    mariadb-install-db --user=root --datadir="$DIR/data" >"$DIR/install.log" 2>&1
  fi
  mariadbd --user=root --datadir="$DIR/data" --socket="$SOCK" --pid-file="$DIR/mysqld.pid" \
    --port=3307 --bind-address=127.0.0.1 --skip-name-resolve --sql-mode=NO_ENGINE_SUBSTITUTION \
    >"$DIR/mysqld.log" 2>&1 &
  for i in $(seq 60); do
    mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break
    sleep 1
  done
fi
$SQL -e "CREATE USER IF NOT EXISTS 'pos'@'127.0.0.1' IDENTIFIED BY 'pos'; GRANT ALL ON \`belrefen%\`.* TO 'pos'@'127.0.0.1';"
if ! $SQL -e "USE belrefen" 2>/dev/null; then
  $SQL -e "CREATE DATABASE belrefen CHARACTER SET utf8"
  $SQL belrefen <src/schema.sql
fi
