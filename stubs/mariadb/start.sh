#!/bin/sh
# Starts Debian's MariaDB on 127.0.0.1:3306 without systemd (run as root) and makes the
# database freetest (utf8mb4) with user free / free123 for the tests and the program. Safe to rerun.
set -e
up() { mariadb-admin --protocol=socket -uroot ping >/dev/null 2>&1; }
if ! up; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql --datadir=/var/lib/mysql >/dev/null 2>&1
  setsid mysqld_safe --bind-address=127.0.0.1 --port=3306 >/dev/null 2>&1 < /dev/null &
  i=0; until up; do i=$((i+1)); [ $i -lt 60 ] || { echo "MariaDB did not start" >&2; exit 1; }; sleep 0.5; done
fi
mariadb -uroot <<'SQL'
CREATE DATABASE IF NOT EXISTS freetest CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE USER IF NOT EXISTS 'free'@'localhost' IDENTIFIED BY 'free123';
CREATE USER IF NOT EXISTS 'free'@'127.0.0.1' IDENTIFIED BY 'free123';
GRANT ALL PRIVILEGES ON freetest.* TO 'free'@'localhost', 'free'@'127.0.0.1';
SQL
