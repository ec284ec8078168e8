#!/usr/bin/env bash
# Private MariaDB for the tests and for trying the program.
#   tests/db.sh start   -> starts a server on 127.0.0.1:${ADMAVC_DB_PORT:-3307}, loads the schema
#   tests/db.sh stop    -> stops it
# Data lives in ${ADMAVC_DB_DIR:-/tmp/admavc-db}; the schema files are src/schema.sql and stubs/CR/*.sql.
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
DIR="${ADMAVC_DB_DIR:-/tmp/admavc-db}"
PORT="${ADMAVC_DB_PORT:-3307}"
SOCK="$DIR/mysqld.sock"
cli() { mariadb --socket="$SOCK" -uroot "$@"; }
case "${1:-start}" in
  start)
    if [ -S "$SOCK" ] && cli -e "select 1" >/dev/null 2>&1; then echo "db already running"; else
      rm -rf "$DIR"; mkdir -p "$DIR/data"
      mariadb-install-db --no-defaults --user=root --datadir="$DIR/data" --auth-root-authentication-method=socket >"$DIR/install.log" 2>&1
      mariadbd --no-defaults --user=root --datadir="$DIR/data" --socket="$SOCK" --port="$PORT" \
        --bind-address=127.0.0.1 --lower_case_table_names=1 --pid-file="$DIR/mysqld.pid" \
        --log-error="$DIR/error.log" --skip-log-bin --innodb-buffer-pool-size=64M &
      for i in $(seq 1 60); do cli -e "select 1" >/dev/null 2>&1 && break; sleep 0.5; done
    fi
    cli -e "DROP DATABASE IF EXISTS admavc; CREATE DATABASE admavc CHARACTER SET utf8mb4;
      CREATE USER IF NOT EXISTS 'admavc'@'127.0.0.1' IDENTIFIED BY 'admavc';
      CREATE USER IF NOT EXISTS 'admavc'@'localhost' IDENTIFIED BY 'admavc';
      GRANT ALL ON admavc.* TO 'admavc'@'127.0.0.1'; GRANT ALL ON admavc.* TO 'admavc'@'localhost';"
    for f in "$ROOT/src/schema.sql" "$ROOT"/stubs/CR/*.sql; do [ -f "$f" ] && cli admavc < "$f"; done
    echo "db running on 127.0.0.1:$PORT (socket $SOCK)";;
  stop)
    if [ -f "$DIR/mysqld.pid" ]; then kill "$(cat "$DIR/mysqld.pid")" 2>/dev/null || true; sleep 2; fi
    echo "db stopped";;
  *) echo "usage: $0 start|stop"; exit 2;;
esac
