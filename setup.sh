#!/usr/bin/env bash
# Prepares this machine to build and run the program: Debian packages, the database host name,
# MariaDB with both databases loaded from schema/. Safe to run again.
set -euo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-devel mariadb-server libmono-sqlite4.0-cil libsqlite3-0 xvfb xauth fonts-wqy-microhei xdg-utils; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
command -v dotnet >/dev/null || { echo "setup: the .NET SDK (dotnet) is needed to build" >&2; exit 1; }
grep -q "examserver.example" /etc/hosts || echo "127.0.0.1 examserver.example" >> /etc/hosts
if ! mysqladmin ping >/dev/null 2>&1; then
    service mariadb start >/dev/null || (mysqld_safe >/dev/null 2>&1 &)
    for _ in $(seq 30); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
fi
for f in schema/*.sql; do mysql < "$f"; done
