#!/usr/bin/env bash
# Stand-in that starts a private MariaDB for the program, in place of the Oracle server it was
# written for (see stubs/OracleClient.vb). It listens on loopback only, keeps its files in a
# folder of its own, and loads 001_CostEstimation/sql/schema.sql and seed.sql into it.
#   bash stubs/start-db.sh        start (or reuse) the server; load schema + seed if PCPACK is missing
#   bash stubs/start-db.sh reset  the same, and recreate PCPACK from schema + seed (the tests' start)
#   bash stubs/start-db.sh stop   shut the server down
# Settings: COSTESTIMATION_DB_HOST (127.0.0.1), COSTESTIMATION_DB_PORT (3307),
#           COSTESTIMATION_DB_DIR (/tmp/costestimation-db).
set -euo pipefail

HOST=${COSTESTIMATION_DB_HOST:-127.0.0.1}
PORT=${COSTESTIMATION_DB_PORT:-3307}
DIR=${COSTESTIMATION_DB_DIR:-/tmp/costestimation-db}
SOCK=$DIR/mariadbd.sock
REPO=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
SQL=$REPO/001_CostEstimation/sql

ping() { mariadb-admin --no-defaults --socket="$SOCK" -uroot ping >/dev/null 2>&1; }
client() { mariadb --no-defaults --socket="$SOCK" -uroot "$@"; }

if [ "${1:-}" = "stop" ]; then
    if ping; then
        mariadb-admin --no-defaults --socket="$SOCK" -uroot shutdown
        echo "MariaDB on port $PORT stopped."
    else
        echo "MariaDB in $DIR is not running."
    fi
    exit 0
fi

if ping; then
    echo "MariaDB already running on $HOST:$PORT (socket $SOCK), reusing it."
else
    mkdir -p "$DIR"
    if [ ! -d "$DIR/data/mysql" ]; then
        mariadb-install-db --no-defaults --user=root --datadir="$DIR/data" \
            --lower-case-table-names=1 --skip-test-db \
            --auth-root-authentication-method=socket >"$DIR/install.log" 2>&1 \
            || { cat "$DIR/install.log"; exit 1; }
    fi
    setsid /usr/sbin/mariadbd --no-defaults --user=root --datadir="$DIR/data" \
        --socket="$SOCK" --pid-file="$DIR/mariadbd.pid" --log-error="$DIR/mariadbd.err" \
        --bind-address="$HOST" --port="$PORT" --skip-name-resolve \
        --lower-case-table-names=1 --sql-mode=ORACLE,STRICT_ALL_TABLES \
        --character-set-server=utf8mb4 --collation-server=utf8mb4_nopad_bin \
        </dev/null >/dev/null 2>&1 &
    for i in $(seq 1 60); do
        ping && break
        sleep 0.5
    done
    if ! ping; then
        echo "MariaDB did not start; see $DIR/mariadbd.err:" >&2
        tail -n 20 "$DIR/mariadbd.err" >&2 || true
        exit 1
    fi
    echo "MariaDB started on $HOST:$PORT (data in $DIR)."
fi

if [ "${1:-}" != "reset" ] && [ -n "$(client -N -e "SHOW DATABASES LIKE 'pcpack'")" ]; then
    echo "Database PCPACK is there; kept as it is."
    exit 0
fi

# The program's connection string: Data Source=PCPACK;User ID=PCPACK;Password=<password>
client <<'SQL'
DROP DATABASE IF EXISTS PCPACK;
CREATE DATABASE PCPACK COLLATE utf8mb4_nopad_bin;
DROP USER IF EXISTS 'PCPACK'@'127.0.0.1';
DROP USER IF EXISTS 'PCPACK'@'localhost';
CREATE USER 'PCPACK'@'127.0.0.1' IDENTIFIED BY '<password>';
CREATE USER 'PCPACK'@'localhost' IDENTIFIED BY '<password>';
GRANT ALL PRIVILEGES ON PCPACK.* TO 'PCPACK'@'127.0.0.1';
GRANT ALL PRIVILEGES ON PCPACK.* TO 'PCPACK'@'localhost';
FLUSH PRIVILEGES;
SQL
client PCPACK < "$SQL/schema.sql"
client PCPACK < "$SQL/seed.sql"
echo "Database PCPACK loaded from $SQL/schema.sql and seed.sql."
