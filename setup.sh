#!/usr/bin/env bash
# Installs what the three programs need on a fresh Debian machine, starts PostgreSQL and loads
# the main database's schema. Safe to run again.
set -euo pipefail
cd "$(dirname "$0")"
SUDO=""; [ "$(id -u)" -eq 0 ] || SUDO=sudo
export DEBIAN_FRONTEND=noninteractive

PAQUETES="mono-complete xvfb xauth postgresql sqlite3 socat imagemagick python3-aiosmtpd python3-pyftpdlib mariadb-server"
faltan=""
for p in $PAQUETES; do dpkg -s "$p" >/dev/null 2>&1 || faltan="$faltan $p"; done
if [ -n "$faltan" ]; then
    $SUDO apt-get update -q
    $SUDO apt-get install -y -q $faltan
fi

# PostgreSQL: the main database, its user and its schema.
$SUDO service postgresql start >/dev/null 2>&1 || $SUDO pg_ctlcluster "$(ls /etc/postgresql | sort -n | tail -1)" main start
pg() { $SUDO runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtA "$@"; }
until pg -c "select 1" >/dev/null 2>&1; do sleep 1; done
[ "$(pg -c "select 1 from pg_roles where rolname='asistencia'")" = "1" ] || \
    pg -c "create role asistencia login createdb password 'asistencia'"
# The tests drop their databases WITH (FORCE), which also ends an autovacuum worker found there.
pg -c "grant pg_signal_backend to asistencia" 2>/dev/null
if [ "$(pg -c "select 1 from pg_database where datname='asistencia'")" != "1" ]; then
    pg -c "create database asistencia owner asistencia"
    if [ -f 002_WindowsApplication1/db/schema.sql ]; then
        PGPASSWORD=asistencia psql -v ON_ERROR_STOP=1 -q -h 127.0.0.1 -U asistencia -d asistencia -f 002_WindowsApplication1/db/schema.sql
    fi
fi

# MariaDB: a records database (ralmedex) and its user, for the communication panel's connection test.
$SUDO service mariadb start >/dev/null 2>&1 || true
until $SUDO mysql -e "select 1" >/dev/null 2>&1; do sleep 1; done
$SUDO mysql -e "create database if not exists ralmedex; create user if not exists 'asistencia'@'%' identified by 'asistencia'; grant all on ralmedex.* to 'asistencia'@'%'"
echo "setup: listo"
