#!/bin/bash
# Starts the private MariaDB server of this checkout when it is not running (its data folder is
# .data/, which git ignores) and makes a database from db/schema.sql when it does not exist yet.
# Usage: db/server.sh DATABASE [fresh]  -- "fresh" drops and makes the database anew.
# It prints the connection string (MySqlConnector syntax) for DRALARIO_DB.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
data="$root/.data"
sock="$data/mysqld.sock"
user="$(id -un)"
opts=(--no-defaults --datadir="$data/db" --lower-case-table-names=1
      --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci --user="$user")
mkdir -p "$data"
if [ ! -d "$data/db/mysql" ]; then
  mariadb-install-db "${opts[@]}" --auth-root-authentication-method=normal >"$data/install.log" 2>&1
fi
if ! mariadb-admin --no-defaults --socket="$sock" -uroot ping >/dev/null 2>&1; then
  mariadbd "${opts[@]}" --socket="$sock" --skip-networking --pid-file="$data/mysqld.pid" \
    --log-error="$data/mysqld.log" >/dev/null 2>&1 &
  for i in $(seq 60); do
    mariadb-admin --no-defaults --socket="$sock" -uroot ping >/dev/null 2>&1 && break
    sleep 1
  done
fi
sql() { mariadb --no-defaults --socket="$sock" -uroot "$@"; }
if [ "$2" = fresh ]; then sql -e "DROP DATABASE IF EXISTS $1"; fi
if [ -z "$(sql -N -e "SHOW DATABASES LIKE '$1'")" ]; then
  sql -e "CREATE DATABASE $1 CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
  sql "$1" < "$root/db/schema.sql"
fi
echo "Server=$sock;Protocol=Unix;User ID=root;Database=$1;CharSet=utf8mb4"
