#!/usr/bin/env bash
# Prepares a Debian machine for Zeus: packages, MariaDB started, escuela_db loaded.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v mariadbd >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth mariadb-server
fi
if ! mariadb-admin ping >/dev/null 2>&1; then
    service mariadb start
fi
# root@localhost keeps socket login and gets the password of the connection string in src/Consulta.vb.
mariadb -uroot -e "ALTER USER root@localhost IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('your_password')"
mariadb -uroot < db/escuela_db.sql
