#!/usr/bin/env bash
# Installs the Debian packages that the parts, their tests, the SQL Server stand-in and the web
# host need, when any is missing. Needs root (or sudo) for apt-get.
set -eu
need=()
for p in mono-complete xvfb nginx-light mono-fastcgi-server4 mariadb-server gss-ntlmssp; do
  dpkg -s "$p" >/dev/null 2>&1 || need+=("$p")
done
if [ ${#need[@]} -gt 0 ]; then
  SUDO=; [ "$(id -u)" = 0 ] || SUDO=sudo
  $SUDO apt-get update
  DEBIAN_FRONTEND=noninteractive $SUDO apt-get install -y --no-install-recommends "${need[@]}"
fi
command -v dotnet >/dev/null || { echo "setup: the .NET SDK (dotnet) is needed to build" >&2; exit 1; }
