#!/usr/bin/env bash
# Part of the stand-in for Microsoft SQL Server: starts MariaDB (own data folder, 127.0.0.1:3306,
# lower_case_table_names=1), loads the program's database script from 002_CapaDatos/sql/ when the
# database is absent, then starts the SQL Server stand-in (stubs/SqlServer) on 127.0.0.1:1433.
# Stop both with stop.sh.
# RELOAD=1 drops the database and loads the script again.
set -e
here=$(cd "$(dirname "$0")" && pwd)
top=$(cd "$here/../.." && pwd)
data=${ALERTA_DB_DIR:-/tmp/alerta-mariadb}
sock=$data/mysqld.sock
db=AlertaTemprana
mkdir -p "$data"
if [ ! -d "$data/db/mysql" ]; then
  mariadb-install-db --no-defaults --user=root --datadir="$data/db" --auth-root-authentication-method=normal >/dev/null 2>&1 || \
    mysql_install_db --no-defaults --user=root --datadir="$data/db" >/dev/null
fi
if ! mysqladmin --socket="$sock" -uroot ping >/dev/null 2>&1; then
  mariadbd --no-defaults --user=root --datadir="$data/db" --socket="$sock" --port=3306 \
    --bind-address=127.0.0.1 --lower-case-table-names=1 --pid-file="$data/mysqld.pid" \
    --log-error="$data/error.log" --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
    --log-bin-trust-function-creators=1 --sql-mode=NO_ENGINE_SUBSTITUTION >/dev/null 2>&1 &
  for i in $(seq 60); do mysqladmin --socket="$sock" -uroot ping >/dev/null 2>&1 && break; sleep 0.5; done
fi
sql="mysql --socket=$sock -uroot"
[ "${RELOAD:-0}" = 1 ] && $sql -e "DROP DATABASE IF EXISTS $db"
if ! $sql -e "USE $db" >/dev/null 2>&1; then
  $sql -e "CREATE DATABASE $db CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
  for f in "$top"/002_CapaDatos/sql/*.sql; do
    [ -e "$f" ] || continue
    $sql "$db" < "$f" || { echo "failed loading $f" >&2; exit 1; }
  done
  $sql -e "CREATE USER IF NOT EXISTS 'alerta'@'127.0.0.1' IDENTIFIED BY 'alerta'; CREATE USER IF NOT EXISTS 'alerta'@'localhost' IDENTIFIED BY 'alerta'; GRANT ALL ON $db.* TO 'alerta'@'127.0.0.1'; GRANT ALL ON $db.* TO 'alerta'@'localhost'"
fi
# The stand-in is built with the solution; here it is only started, once (a lock keeps two callers
# from starting two), and waited for until its port answers.
exe="$here/bin/Debug/net48/SqlServer.exe"
port=$(sed -n 's/.*key="ListenPort" value="\([0-9]*\)".*/\1/p' "$here/App.config")
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
(
  flock 9
  if ! answers; then
    [ -f "$exe" ] || { echo "$exe is missing: build the solution first" >&2; exit 1; }
    nohup mono "$exe" >"$data/sqlserver.log" 2>&1 9>&- &
    echo $! >"$data/sqlserver.pid"
    for i in $(seq 60); do answers && break; sleep 0.5; done
    answers || { echo "the SQL Server stand-in did not start; see $data/sqlserver.log" >&2; exit 1; }
  fi
) 9>"$data/sqlserver.lock"
