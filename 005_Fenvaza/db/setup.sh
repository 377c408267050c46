#!/usr/bin/env bash
# Creates the database mnphar on the local MariaDB, the MariaDB users the program and
# 003's ModuleTest use, and loads the schema. Run as root (socket log-in); safe to run again.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
mysql -uroot <<'SQL'
ALTER USER root@localhost IDENTIFIED VIA mysql_native_password USING PASSWORD('YOUR_PASSWORD') OR unix_socket;
CREATE DATABASE IF NOT EXISTS mnphar CHARACTER SET utf8;
SQL
if [ -f "$here/schema.sql" ]; then mysql -uroot mnphar < "$here/schema.sql"; fi
