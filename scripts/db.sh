#!/usr/bin/env bash
# Private MariaDB for the program and its tests: 127.0.0.1:3317 (or $SAUDE_DB_PORT), data in .db/
# of the checkout.
# db.sh start | stop | reset   (start loads db/schema.sql and db/seed.sql into a new database)
set -e
cd "$(dirname "$0")/.."
root=$(pwd)
data="$root/.db/data"; sock="$root/.db/mysqld.sock"; port=${SAUDE_DB_PORT:-3317}
client() { mariadb --protocol=socket -S "$sock" -uroot "$@"; }
load() {
  client -e "DROP DATABASE IF EXISTS saude; CREATE DATABASE saude CHARACTER SET utf8mb4;
             CREATE USER IF NOT EXISTS 'saude'@'127.0.0.1' IDENTIFIED BY 'saude';
             CREATE USER IF NOT EXISTS 'saude'@'localhost' IDENTIFIED BY 'saude';
             GRANT ALL ON saude.* TO 'saude'@'127.0.0.1'; GRANT ALL ON saude.* TO 'saude'@'localhost';"
  client saude < db/schema.sql
  client saude < db/seed.sql
}
case "${1:-start}" in
  start)
    if client -e "SELECT 1" >/dev/null 2>&1; then exit 0; fi
    fresh=0
    if [ ! -d "$data/mysql" ]; then
      mkdir -p "$data"
      mariadb-install-db --no-defaults --datadir="$data" --user=root --auth-root-authentication-method=socket >/dev/null
      fresh=1
    fi
    mariadbd --no-defaults --datadir="$data" --socket="$sock" --port=$port --bind-address=127.0.0.1 \
      --user=root --lower-case-table-names=1 --skip-log-bin --pid-file="$root/.db/mysqld.pid" \
      --sql-mode="NO_BACKSLASH_ESCAPES,IGNORE_SPACE,NO_ENGINE_SUBSTITUTION" \
      --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
      --innodb-buffer-pool-size=256M --innodb-flush-log-at-trx-commit=0 \
      --log-error="$root/.db/error.log" >/dev/null 2>&1 &
    for i in $(seq 1 60); do client -e "SELECT 1" >/dev/null 2>&1 && break; sleep 0.5; done
    client -e "SELECT 1" >/dev/null || { cat "$root/.db/error.log"; exit 1; }
    [ $fresh = 1 ] && load
    exit 0 ;;
  reset) "$0" start; load ;;
  stop) [ -f "$root/.db/mysqld.pid" ] && kill "$(cat "$root/.db/mysqld.pid")" 2>/dev/null || true ;;
esac
