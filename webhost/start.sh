#!/usr/bin/env bash
# Starts the web host: fastcgi-mono-server4 serving each web part from its src/ folder (assembly
# in src/bin/), behind nginx on http://localhost/. Does nothing when it runs already.
set -eu
top=$(cd "$(dirname "$0")/.." && pwd)
run=/tmp/webhost
if (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null; then exit 0; fi
mkdir -p "$run"
# The ASP.NET parts reach the SQL Server stand-in with Windows sign-in (see stubs/sqlserver).
export NTLM_USER_FILE=${NTLM_USER_FILE:-$top/stubs/sqlserver/ntlm_user}
apps=/firstservice_vb:011_firstServicevb/src,/DataAccessWebVB:005_DataAccessWebVB/src
apps=$apps,/firstServiceWebConsumer:008_firstServiceWebConsumer/src,/HelloWebvb:012_HelloWebvb/src
nohup fastcgi-mono-server4 --root="$top" --applications="$apps" --socket=tcp:127.0.0.1:9000 \
  >"$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
for _ in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/9000) 2>/dev/null && break; sleep 0.1; done
nginx -p "$top/" -c webhost/nginx.conf
for _ in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null && exit 0; sleep 0.1; done
echo "the web host did not start; see $run/" >&2
exit 1
