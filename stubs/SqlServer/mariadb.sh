#!/usr/bin/env bash
# Stand-in for Microsoft SQL Server: starts MariaDB on 127.0.0.1:3306 with its own data folder
# (.data/mariadb in the repository), the settings the program's T-SQL needs, and on first start
# creates the database "telnevik" with user telnevik/telnevik and loads 002_TelneVik/db/*.sql.
# Already running: does nothing.
set -u
cd "$(dirname "$0")/../.."
D=$(pwd)/.data/mariadb
SOCK=$D/mysqld.sock
DB=telnevik

command -v mariadbd >/dev/null || [ -x /usr/sbin/mariadbd ] || {
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mariadb-server >/dev/null || exit 1; }
export PATH=$PATH:/usr/sbin

if ! mariadb-admin --socket="$SOCK" ping >/dev/null 2>&1; then
  if [ ! -d "$D/mysql" ]; then
    mkdir -p "$D"
    mariadb-install-db --no-defaults --user="$(id -un)" --datadir="$D" --lower-case-table-names=1 \
      --skip-test-db >"$D/install.log" 2>&1 || { cat "$D/install.log"; exit 1; }
  fi
  setsid mariadbd --no-defaults --user="$(id -un)" --datadir="$D" --socket="$SOCK" \
    --pid-file="$D/mysqld.pid" --log-error="$D/error.log" --bind-address=127.0.0.1 --port=3306 \
    --lower-case-table-names=1 --character-set-server=utf8mb4 --collation-server=utf8mb4_turkish_ci \
    --sql-mode=MSSQL,NO_BACKSLASH_ESCAPES </dev/null >/dev/null 2>&1 &
  for _ in $(seq 60); do
    mariadb-admin --socket="$SOCK" ping >/dev/null 2>&1 && break
    sleep 0.5
  done
  mariadb-admin --socket="$SOCK" ping >/dev/null 2>&1 || { tail -20 "$D/error.log"; exit 1; }
fi

if ! mariadb --socket="$SOCK" -u root -e "USE $DB" 2>/dev/null; then
  mariadb --socket="$SOCK" -u root -e "CREATE DATABASE $DB CHARACTER SET utf8mb4 COLLATE utf8mb4_turkish_ci;
    CREATE USER IF NOT EXISTS 'telnevik'@'127.0.0.1' IDENTIFIED BY 'telnevik';
    CREATE USER IF NOT EXISTS 'telnevik'@'localhost' IDENTIFIED BY 'telnevik';
    GRANT ALL ON $DB.* TO 'telnevik'@'127.0.0.1'; GRANT ALL ON $DB.* TO 'telnevik'@'localhost';" || exit 1
  for f in 002_TelneVik/db/*.sql; do
    mariadb --socket="$SOCK" -u root --default-character-set=utf8mb4 "$DB" <"$f" || {
      echo "failed: $f"; mariadb --socket="$SOCK" -u root -e "DROP DATABASE $DB"; exit 1; }
  done
fi
