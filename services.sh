#!/usr/bin/env bash
# Starts what HH_GPS needs on this machine: MariaDB with db/gps.sql and its user, the FTP server on
# 127.0.0.1:2121 (folder ftp/, holding ftpuser/GPS/) and, when there is no display, Xvfb on :99.
# The values match src/App.config. Source it: `. ./services.sh`, so that DISPLAY stays set.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
if ! mariadb-admin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe >/dev/null 2>&1 &)
  for _ in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb < "$here/db/gps.sql"
mariadb -e "CREATE USER IF NOT EXISTS 'gps'@'localhost' IDENTIFIED BY 'gps';
  CREATE USER IF NOT EXISTS 'gps'@'127.0.0.1' IDENTIFIED BY 'gps';
  GRANT ALL ON gps.* TO 'gps'@'localhost'; GRANT ALL ON gps.* TO 'gps'@'127.0.0.1';"
mkdir -p "$here/ftp/ftpuser/GPS"
if ! (echo > /dev/tcp/127.0.0.1/2121) 2>/dev/null; then
  (/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$here/ftp" -u ftpuser -P ftppass >"$here/ftp.log" 2>&1 &)
  for _ in $(seq 20); do (echo > /dev/tcp/127.0.0.1/2121) 2>/dev/null && break; sleep 0.5; done
fi
if [ -z "${DISPLAY:-}" ]; then
  (Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &)
  export DISPLAY=:99
  sleep 1
fi
export MONO_IOMAP=all
