#!/usr/bin/env bash
# Stand-in for the hotspot's radius database: starts Debian's MariaDB when it is not running and
# loads radius.sql (tables, the internav user, the cards).
set -e
if ! mysqladmin ping --silent > /dev/null 2>&1; then
  (service mariadb start || service mysql start) > /dev/null
fi
mysql < "$(dirname "$0")/radius.sql"
