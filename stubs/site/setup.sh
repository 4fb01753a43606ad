#!/usr/bin/env bash
# Stand-in for the club site's database server (host db.example, database cgprs) that the client import of
# Controle reads, which can't be had here: points db.example at this machine (/etc/hosts) and makes cgprs on
# the local MariaDB from cgprs.sql, with the user and password the import names (read-only). The licence
# server the code names on the same host has no user here, so it still refuses, as the code expects.
# Run after db/setup.sh (the server must be up). Needs root (hosts file).
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
grep -qE "^127\.0\.0\.1[[:space:]]+db\.example\$" /etc/hosts || echo "127.0.0.1 db.example" >> /etc/hosts
root() { mariadb --no-defaults -uroot -h127.0.0.1 -P3306 "$@"; }
root < "$here/cgprs.sql"
root <<'SQL'
CREATE USER IF NOT EXISTS '<user>'@'%' IDENTIFIED BY '<password>';
GRANT SELECT ON cgprs.* TO '<user>'@'%';
FLUSH PRIVILEGES;
SQL
echo "club-site stand-in database cgprs ready; db.example points at this machine"
