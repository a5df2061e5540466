#!/bin/bash
# Stand-in for the Oracle server: starts MariaDB on 127.0.0.1:3307 with its own data folder
# (the program's System.Data.OracleClient stand-in sets sql_mode ORACLE on each connection),
# then creates database ot0310 anew from db/schema.sql and the data files given (default: stubs/sample.sql).
set -e
here=$(cd "$(dirname "$0")/.." && pwd)
D=${OT0310_DB:-/tmp/ot0310-db}
if ! mariadb-admin --no-defaults --socket=$D/sock -uroot ping >/dev/null 2>&1; then
  if [ ! -d $D/mysql ]; then
    mkdir -p $D
    mariadb-install-db --no-defaults --datadir=$D --user=root --auth-root-authentication-method=normal >/dev/null
  fi
  mariadbd --no-defaults --datadir=$D --socket=$D/sock --port=3307 --bind-address=127.0.0.1 --user=root \
    --character-set-server=utf8mb4 --collation-server=utf8mb4_bin >$D/log 2>&1 &
  for i in $(seq 60); do mariadb-admin --no-defaults --socket=$D/sock -uroot ping >/dev/null 2>&1 && break; sleep 1; done
fi
[ $# -gt 0 ] || set -- "$here/stubs/sample.sql"
{ echo "DROP DATABASE IF EXISTS ot0310; CREATE DATABASE ot0310;
  CREATE USER IF NOT EXISTS 'ot0310'@'127.0.0.1' IDENTIFIED BY 'ot0310'; GRANT ALL ON ot0310.* TO 'ot0310'@'127.0.0.1';
  USE ot0310;"; cat "$here/db/schema.sql" "$@"; } | mariadb --no-defaults --socket=$D/sock -uroot --default-character-set=utf8mb4
