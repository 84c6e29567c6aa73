#!/bin/bash
# MariaDB in place of SQL Server: installs it if missing, starts it on 127.0.0.1:3306 and creates the
# database and user of the connection string in src/Web.config. May be run again.
set -e
if ! command -v mariadbd >/dev/null; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q mariadb-server
fi
if ! mariadb -Nse "SELECT @@old_mode" 2>/dev/null | grep -q NO_NULL_COLLATION_IDS; then
    mariadb-admin shutdown 2>/dev/null || true
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    mariadbd --user=mysql --bind-address=127.0.0.1 --port=3306 --character-set-server=utf8mb4 \
        --old-mode=UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS >/tmp/mariadb.log 2>&1 &
    for i in $(seq 30); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb -e "CREATE DATABASE IF NOT EXISTS escola;
  CREATE USER IF NOT EXISTS escola@'127.0.0.1' IDENTIFIED VIA mysql_native_password USING PASSWORD('escola');
  GRANT ALL ON escola.* TO escola@'127.0.0.1';"
