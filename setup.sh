#!/usr/bin/env bash
# Prepares this machine to build and run the program: Debian packages, the database host name,
# MariaDB with both databases loaded from schema/, the attachment web server's stand-in (stubs/web)
# with its certificate, answering as exam.school.example. Safe to run again.
set -euo pipefail
cd "$(dirname "$0")"
need=""
for p in mono-devel mariadb-server libmono-sqlite4.0-cil libsqlite3-0 xvfb xauth fonts-wqy-microhei xdg-utils \
    openssl ca-certificates ca-certificates-mono curl; do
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

# The attachment web server (stubs/web): a self-signed certificate for exam.school.example that the
# system and Mono trust, the host name on this machine, the server started once and left running.
web=/srv/exam.school.example
grep -q "exam.school.example" /etc/hosts || echo "127.0.0.1 exam.school.example" >> /etc/hosts
mkdir -p "$web"
if [ ! -f "$web/server.pfx" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=exam.school.example" \
        -addext "subjectAltName=DNS:exam.school.example" -keyout "$web/server.key" -out "$web/server.crt" 2>/dev/null
    openssl pkcs12 -export -legacy -passout pass: -inkey "$web/server.key" -in "$web/server.crt" -out "$web/server.pfx"
fi
if ! cmp -s "$web/server.crt" /usr/local/share/ca-certificates/exam.school.example.crt; then
    cp "$web/server.crt" /usr/local/share/ca-certificates/exam.school.example.crt
    update-ca-certificates >/dev/null 2>&1
    cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
fi
answering() { curl -s -o /dev/null --max-time 5 https://exam.school.example/ && curl -s -o /dev/null --max-time 5 http://exam.school.example/; }
if ! answering; then
    dotnet build stubs/web/web.vbproj -nologo -v q -clp:ErrorsOnly -o "$web/bin" >/dev/null
    setsid nohup mono "$web/bin/examweb.exe" >>"$web/server.out" 2>&1 </dev/null &
    for _ in $(seq 30); do answering && break; sleep 1; done
    answering || { echo "setup: the attachment web server (stubs/web) does not answer; see $web/server.out" >&2; exit 1; }
fi
