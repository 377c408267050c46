#!/usr/bin/env bash
# Sets MariaDB up for Fenvaza on this machine and (re)creates its database: the server settings
# (mariadb.cnf), the database mnphar with the schema, the program's MariaDB user fenvaza (password
# fenvaza) and root's password YOUR_PASSWORD for 003's ModuleTest. Run as root; it drops mnphar.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
if ! cmp -s "$here/mariadb.cnf" /etc/mysql/mariadb.conf.d/99-fenvaza.cnf; then
  cp "$here/mariadb.cnf" /etc/mysql/mariadb.conf.d/99-fenvaza.cnf
  service mariadb restart
fi
mysql -uroot <<'SQL'
ALTER USER root@localhost IDENTIFIED VIA mysql_native_password USING PASSWORD('YOUR_PASSWORD') OR unix_socket;
DROP DATABASE IF EXISTS mnphar;
CREATE DATABASE mnphar CHARACTER SET utf8;
CREATE USER IF NOT EXISTS fenvaza@localhost IDENTIFIED BY 'fenvaza';
GRANT ALL ON *.* TO fenvaza@localhost;
SQL
mysql -uroot mnphar < "$here/schema.sql"
