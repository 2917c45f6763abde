#!/bin/bash
# Private MariaDB for H1401QF (stands in for the company's Oracle server).
#   tools/db.sh start   start it (data in .db/, port from src/INI/初期設定.xml) and load the schema
#   tools/db.sh stop    stop it
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
DATA=$ROOT/.db
SETTINGS="$ROOT/src/INI/初期設定.xml"
PORT=$(sed -n 's:.*<XmlDBPort>\(.*\)</XmlDBPort>.*:\1:p' "$SETTINGS")
NAME=$(sed -n 's:.*<XmlDBName>\(.*\)</XmlDBName>.*:\1:p' "$SETTINGS")
CLIENT="mariadb --protocol=TCP -h127.0.0.1 -P$PORT -uroot"

case "$1" in
start)
    if $CLIENT -e 'SELECT 1' >/dev/null 2>&1; then exit 0; fi
    if [ ! -d "$DATA/mysql" ]; then
        mkdir -p "$DATA"
        mariadb-install-db --no-defaults --datadir="$DATA" --user=root \
            --auth-root-authentication-method=normal >"$DATA/install.log" 2>&1
    fi
    (mysqld --no-defaults --datadir="$DATA" --port="$PORT" --bind-address=127.0.0.1 \
        --socket="$DATA/mysqld.sock" --pid-file="$DATA/mysqld.pid" --user=root \
        --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
        >"$DATA/mysqld.log" 2>&1 &)
    for _ in $(seq 60); do $CLIENT -e 'SELECT 1' >/dev/null 2>&1 && break; sleep 1; done
    $CLIENT -e "CREATE DATABASE IF NOT EXISTS $NAME CHARACTER SET utf8mb4"
    $CLIENT --default-character-set=utf8mb4 "$NAME" <"$ROOT/src/schema.sql"
    ;;
stop)
    [ -f "$DATA/mysqld.pid" ] && kill "$(cat "$DATA/mysqld.pid")" 2>/dev/null || true
    for _ in $(seq 30); do [ -f "$DATA/mysqld.pid" ] || break; sleep 1; done
    ;;
*)
    echo "usage: $0 start|stop" >&2; exit 2 ;;
esac
