#!/usr/bin/env bash
# Run as root on Debian: installs Mono, Xvfb and MariaDB where they are missing, starts MariaDB,
# and makes the database vpay with its user (as App.config names them) and its tables.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null || ! command -v mariadb >/dev/null; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth mariadb-server
fi
service mariadb start
mariadb -e "create database if not exists vpay;
  create user if not exists 'vpay'@'localhost' identified by 'vpay';
  create user if not exists 'vpay'@'127.0.0.1' identified by 'vpay';
  grant all on vpay.* to 'vpay'@'localhost', 'vpay'@'127.0.0.1';"
mariadb vpay < src/schema.sql
