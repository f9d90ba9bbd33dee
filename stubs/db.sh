#!/usr/bin/env bash
# Stand-in for SQL Server: starts or stops a private MariaDB server (own data folder, 127.0.0.1,
# own port) in the SQL Server-like settings the code needs, and loads the project's schema
# (002_SFMessaging/src/SFMessaging.sql) into a new database dbo when the data folder is new or
# the schema changed since it was loaded.
# Use: stubs/db.sh start | stop.   SFM_DB_DIR and SFM_DB_PORT move it.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
dir=${SFM_DB_DIR:-/tmp/sfmessaging-db}
port=${SFM_DB_PORT:-33061}
sock="$dir/mysqld.sock"
pidfile="$dir/mysqld.pid"
server=(--no-defaults --user=root --datadir="$dir/data" --socket="$sock" --pid-file="$pidfile"
        --bind-address=127.0.0.1 --port="$port" --skip-name-resolve --lower-case-table-names=1
        --sql-mode=MSSQL --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci)
client() { mariadb --no-defaults --socket="$sock" -uroot "$@"; }

case "${1:-start}" in
start)
    if [ -f "$pidfile" ] && kill -0 "$(cat "$pidfile")" 2>/dev/null; then exit 0; fi
    fresh=0
    if [ ! -d "$dir/data/mysql" ]; then
        mkdir -p "$dir/data"
        mariadb-install-db --no-defaults --user=root --datadir="$dir/data" --lower-case-table-names=1 \
            --auth-root-authentication-method=socket >"$dir/install.log" 2>&1
        fresh=1
    fi
    mariadbd "${server[@]}" >"$dir/server.log" 2>&1 &
    for _ in $(seq 60); do client -e "SELECT 1" >/dev/null 2>&1 && break; sleep 0.5; done
    schema="$here/../002_SFMessaging/src/SFMessaging.sql"
    if [ "$fresh" = 1 ]; then
        client -e "CREATE USER 'sfmessaging'@'127.0.0.1' IDENTIFIED BY 'sfmessaging';
                   GRANT ALL ON dbo.* TO 'sfmessaging'@'127.0.0.1';"
    fi
    if ! cmp -s "$schema" "$dir/schema.sql"; then
        client -e "DROP DATABASE IF EXISTS dbo; CREATE DATABASE dbo;"
        client dbo <"$schema"
        cp "$schema" "$dir/schema.sql"
    fi
    ;;
stop)
    [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
    ;;
esac
