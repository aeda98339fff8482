#!/usr/bin/env bash
# Stops the web host.
run=/tmp/webhost
for p in nginx fastcgi; do
  [ -f "$run/$p.pid" ] || continue
  pid=$(cat "$run/$p.pid")
  kill "$pid" 2>/dev/null
  for _ in $(seq 100); do kill -0 "$pid" 2>/dev/null || break; sleep 0.1; done
  rm -f "$run/$p.pid"
done
exit 0
