#!/usr/bin/env bash
# Part of the stand-in for Microsoft SQL Server: stops what start.sh started, the stand-in
# (stubs/SqlServer) and MariaDB.
data=${ALERTA_DB_DIR:-/tmp/alerta-mariadb}
if [ -f "$data/sqlserver.pid" ]; then
  kill "$(cat "$data/sqlserver.pid")" 2>/dev/null || true
  rm -f "$data/sqlserver.pid"
fi
mysqladmin --socket="$data/mysqld.sock" -uroot shutdown >/dev/null 2>&1 || true
