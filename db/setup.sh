#!/usr/bin/env bash
# Starts this machine's MariaDB if it is not running, and makes the program's database (icstock,
# user icuser, as src/App.config names them) from schema.sql and sample.sql where it is missing.
# With --reset the database is made anew. Run as root.
set -e
cd "$(dirname "$0")"
if ! mysqladmin -uroot status >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 60); do mysqladmin -uroot status >/dev/null 2>&1 && break; sleep 1; done
fi
if [ "${1:-}" = --reset ]; then mysql -uroot -e "drop database if exists icstock"; fi
if ! mysql -uroot -e "use icstock" 2>/dev/null; then
  mysql -uroot -e "create database icstock; create user if not exists 'icuser'@'localhost' identified by 'icpass';
    grant all on icstock.* to 'icuser'@'localhost'"
  mysql -uroot icstock < schema.sql
  mysql -uroot icstock < sample.sql
fi
