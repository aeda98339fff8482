#!/usr/bin/env bash
# Stops the SQL Server stand-in and its MariaDB.
run=/tmp/sqlserver-standin
for p in standin mysqld; do
  [ -f "$run/$p.pid" ] && kill "$(cat "$run/$p.pid")" 2>/dev/null
  rm -f "$run/$p.pid"
done
exit 0
