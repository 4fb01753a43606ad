#!/usr/bin/env bash
# Starts a private MariaDB on 127.0.0.1:3306 (unless one answers there already), creates the suite's
# database and users from db/schema.sql, and writes mysql.ini into the programs' folder (bin/).
#   bash db/setup.sh            start (if needed) and create what is missing
#   bash db/setup.sh stop       stop the server this script started
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd); top=$(dirname "$here")
D=${POKER_DB_DATADIR:-$top/.mariadb}
BANCO=${POKER_DB_NAME:-pokerclube}
if [ "${1:-}" = stop ]; then
  [ -f "$D/p.pid" ] && kill "$(cat "$D/p.pid")" && rm -f "$D/p.pid"
  exit 0
fi
root() { mariadb --no-defaults -uroot -h127.0.0.1 -P3306 "$@"; }
if ! root -e 'select 1' >/dev/null 2>&1; then
  if [ ! -d "$D/mysql" ]; then
    mkdir -p "$D"
    mariadb-install-db --no-defaults --datadir="$D" --user=root --auth-root-authentication-method=normal \
      --skip-test-db --lower-case-table-names=1 >/dev/null
  fi
  # The code writes table names in mixed case, sends zero dates, '' into numeric columns and
  # GROUP BY with non-aggregated columns: no strict mode, no ONLY_FULL_GROUP_BY, no NO_ZERO_DATE.
  mysqld --no-defaults --datadir="$D" --socket="$D/s.sock" --port=3306 --bind-address=127.0.0.1 \
    --pid-file="$D/p.pid" --user=root --skip-log-bin --lower-case-table-names=1 \
    --sql-mode=ALLOW_INVALID_DATES --character-set-server=utf8mb4 >"$D/mysqld.log" 2>&1 &
  for _ in $(seq 60); do root -e 'select 1' >/dev/null 2>&1 && break; sleep 0.5; done
fi
# The programs log in with mysql.ini's user; Controle's user-limit check (ver_limite) logs in as
# the user the code names. The tests make databases of their own, so poker may create them.
root <<SQL
CREATE USER IF NOT EXISTS 'poker'@'%' IDENTIFIED BY 'poker';
GRANT ALL PRIVILEGES ON *.* TO 'poker'@'%';
CREATE USER IF NOT EXISTS 'dalnelio'@'%' IDENTIFIED BY '<DB_PASSWORD>';
GRANT ALL PRIVILEGES ON *.* TO 'dalnelio'@'%';
FLUSH PRIVILEGES;
SQL
if ! root -e "use \`$BANCO\`" 2>/dev/null; then
  root -e "CREATE DATABASE \`$BANCO\` CHARACTER SET utf8"
  root "$BANCO" < "$here/schema.sql"
fi
mkdir -p "$top/bin"
printf 'SERVIDOR=127.0.0.1\nUSUARIO=poker\nSENHA=poker\nMYCAMINHO=%s\nURL=www.google.com\nURL=www.google.com\n' "$BANCO" > "$top/bin/mysql.ini"
echo "database $BANCO ready on 127.0.0.1:3306; mysql.ini written to bin/"
