#!/bin/bash
# Builds the screen, then starts PostgreSQL with the schema applied, the Mono FastCGI server on src/ and nginx on
# 127.0.0.1:8080 in front of it. Run as root (or with sudo rights for PostgreSQL).
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj -nologo -v q
pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'theatre'\"" | grep -q 1 ||
    su postgres -c "psql -q -c \"CREATE ROLE theatre LOGIN PASSWORD 'theatre'\" -c 'CREATE DATABASE theatre OWNER theatre'"
PGPASSWORD=theatre PGOPTIONS='-c client_min_messages=warning' psql -h localhost -U theatre -d theatre -q -f src/App_Data/schema.sql
mkdir -p run
pkill -f "applications=/:$PWD/src" || true
[ -f run/nginx.pid ] && nginx -p "$PWD/" -c nginx.conf -s quit 2>/dev/null && sleep 1 || true
nohup fastcgi-mono-server4 "/applications=/:$PWD/src" /socket=tcp:127.0.0.1:9000 > run/fastcgi.log 2>&1 &
nginx -p "$PWD/" -c nginx.conf
for i in $(seq 60); do curl -sf -o /dev/null http://localhost:8080/Login.aspx && break; sleep 1; done
echo "Open http://localhost:8080/Login.aspx"
