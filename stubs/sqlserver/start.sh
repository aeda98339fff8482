#!/usr/bin/env bash
# Starts the SQL Server stand-in (Program.cs) and the private MariaDB that it hands the SQL to,
# with database/*.sql loaded fresh. Does nothing when the stand-in runs already.
# Also points dbserver.example (011's database host) at this machine in /etc/hosts.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
top=$(cd "$here/../.." && pwd)
run=/tmp/sqlserver-standin
grep -q '[[:space:]]dbserver\.example' /etc/hosts || echo '127.0.0.1 dbserver.example' >> /etc/hosts
if (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; then exit 0; fi
"$here/stop.sh"
rm -rf "$run" && mkdir -p "$run"
mariadb-install-db --datadir="$run/data" --user=root --auth-root-authentication-method=normal >"$run/install.log" 2>&1
mariadbd --no-defaults --datadir="$run/data" --socket="$run/mysqld.sock" --pid-file="$run/mysqld.pid" \
  --bind-address=127.0.0.1 --port=3307 --user=root --lower-case-table-names=1 \
  --sql-mode=PIPES_AS_CONCAT,STRICT_TRANS_TABLES >"$run/mariadb.log" 2>&1 &
for _ in $(seq 100); do [ -S "$run/mysqld.sock" ] && break; sleep 0.2; done
for f in "$top"/database/*.sql; do mariadb --socket="$run/mysqld.sock" -u root < "$f"; done
dotnet build "$here/SqlServerStandIn.csproj" -nologo -v q >"$run/build.log" || { cat "$run/build.log"; exit 1; }
nohup mono "$here/bin/SqlServerStandIn.exe" >"$run/standin.log" 2>&1 &
echo $! > "$run/standin.pid"
for _ in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && exit 0; sleep 0.2; done
echo "the SQL Server stand-in did not start; see $run/standin.log" >&2
exit 1
