#!/bin/bash
# Starts MariaDB (creating the database and its user where absent, loading the schema and the demo
# data), fastcgi-mono-server4 and nginx, all on 127.0.0.1, and prints the page's URL.
# Settings: PORT (nginx, 8080), FASTCGI_PORT (9000); RESET_DB=1 drops the database first.
set -e
cd "$(dirname "$0")/.."
ROOT="$PWD/src"
PORT="${PORT:-8080}"
FASTCGI_PORT="${FASTCGI_PORT:-9000}"
export MONO_IOMAP=all

if ! mysqladmin ping >/dev/null 2>&1; then service mariadb start >/dev/null; fi
[ "$RESET_DB" = 1 ] && mysql -e "DROP DATABASE IF EXISTS mediware"
mysql -e "CREATE DATABASE IF NOT EXISTS mediware; CREATE USER IF NOT EXISTS 'mediware'@'127.0.0.1' IDENTIFIED BY 'mediware'; GRANT ALL ON mediware.* TO 'mediware'@'127.0.0.1';"
mysql mediware < src/App_Data/schema.sql
mysql mediware < stubs/demo-data.sql

pkill -f "fastcgi-mono-server4.exe.*tcp:127.0.0.1:$FASTCGI_PORT" 2>/dev/null || true
[ -f /tmp/store-requisition-nginx.pid ] && kill "$(cat /tmp/store-requisition-nginx.pid)" 2>/dev/null || true
sleep 1
nohup fastcgi-mono-server4 /applications=/:"$ROOT" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" >/tmp/store-requisition-fastcgi.log 2>&1 &
sed -e "s|@PORT@|$PORT|g; s|@FASTCGI_PORT@|$FASTCGI_PORT|g; s|@ROOT@|$ROOT|g" host/nginx.conf > /tmp/store-requisition-nginx.conf
nginx -c /tmp/store-requisition-nginx.conf
for i in $(seq 1 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/SignIn.axd" && break
    sleep 1
done
echo "http://127.0.0.1:$PORT/Indent/StoreNewRequisition.aspx?Type=ST"
