#!/usr/bin/env bash
# Installs what CommaTags needs on a Debian machine where it is missing, starts MariaDB, and
# creates the database and user that My.Settings.SqlConnectionString names, with its tables.
set -e
cd "$(dirname "$0")"
missing=()
for package in mono-complete xvfb xauth mariadb-server; do
    dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y "${missing[@]}"
fi
service mariadb status >/dev/null || service mariadb start
mysql <<'SQL'
CREATE DATABASE IF NOT EXISTS commatags;
CREATE USER IF NOT EXISTS 'commatags'@'localhost' IDENTIFIED BY 'commatags';
GRANT ALL ON commatags.* TO 'commatags'@'localhost';
SQL
mysql commatags < src/CommaTags.sql
