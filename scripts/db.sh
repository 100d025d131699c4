#!/bin/bash
# Starts the project's own MariaDB (standing for MySQL) on 127.0.0.1, port $POS_DB_PORT (3306),
# with its data in $POS_DB_DIR (/tmp/pos-mariadb), and makes the user pos / pos with all
# privileges (POS_Backup's SET GLOBAL max_allowed_packet needs them). When the POS database
# "$POS_DB" (pos) does not exist yet it is created from POS5's shipped schema.
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
DIR=${POS_DB_DIR:-/tmp/pos-mariadb}
PORT=${POS_DB_PORT:-3306}
DB=${POS_DB:-pos}
SOCK=$DIR/mysqld.sock
SCHEMA=$ROOT/003_POS5/src/POS5/structure/schema.sql
sql() { mariadb --socket="$SOCK" -uroot "$@"; }
if ! mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$DIR/data/mysql" ]; then
    mkdir -p "$DIR/data"
    mariadb-install-db --user=root --datadir="$DIR/data" --lower-case-table-names=1 \
      --auth-root-authentication-method=socket >"$DIR/install.log" 2>&1
  fi
  mariadbd --user=root --datadir="$DIR/data" --socket="$SOCK" --port="$PORT" \
    --bind-address=127.0.0.1 --lower-case-table-names=1 --pid-file="$DIR/mysqld.pid" \
    --log-error="$DIR/error.log" >/dev/null 2>&1 &
  for i in $(seq 60); do
    mariadb-admin --socket="$SOCK" -uroot ping >/dev/null 2>&1 && break
    sleep 1
  done
fi
for h in localhost 127.0.0.1; do
  sql -e "CREATE USER IF NOT EXISTS 'pos'@'$h' IDENTIFIED BY 'pos'; GRANT ALL PRIVILEGES ON *.* TO 'pos'@'$h' WITH GRANT OPTION;"
done
if [ -f "$SCHEMA" ] && [ -z "$(sql -N -e "SHOW DATABASES LIKE '$DB'")" ]; then
  sql -e "CREATE DATABASE \`$DB\` CHARACTER SET utf8mb4"
  sql "$DB" < "$SCHEMA"
fi
echo "MariaDB on 127.0.0.1:$PORT (user pos, password pos)"
