#!/usr/bin/env bash
# Stops the SQL Server stand-in and its MariaDB.
run=/tmp/sqlserver-standin
for p in standin mysqld; do
  [ -f "$run/$p.pid" ] || continue
  pid=$(cat "$run/$p.pid")
  kill "$pid" 2>/dev/null
  for _ in $(seq 100); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
  rm -f "$run/$p.pid"
done
exit 0
