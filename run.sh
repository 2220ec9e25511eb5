#!/usr/bin/env bash
# Builds the site, starts PostgreSQL with the fixed heads and serves the page through
# fastcgi-mono-server4 behind nginx on 127.0.0.1:8080, all in the background.
set -e
cd "$(dirname "$0")"
mkdir -p .run
dotnet build src/App.vbproj -nologo -v q

read -r ver cluster _ < <(pg_lsclusters -h | head -1)
pg_ctlcluster "$ver" "$cluster" status >/dev/null || pg_ctlcluster "$ver" "$cluster" start
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_roles WHERE rolname = 'cas'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "CREATE ROLE cas LOGIN PASSWORD 'cas'"
runuser -u postgres -- psql -qtAc "SELECT 1 FROM pg_database WHERE datname = 'cas'" | grep -q 1 ||
    runuser -u postgres -- psql -qc "CREATE DATABASE cas OWNER cas"
PGPASSWORD=cas PGOPTIONS="-c client_min_messages=warning" psql -q -h 127.0.0.1 -U cas -d cas -v ON_ERROR_STOP=1 -f src/App_Data/FixedHeads.sql

[ -f .run/fastcgi.pid ] && kill "$(cat .run/fastcgi.pid)" 2>/dev/null && sleep 1
nohup fastcgi-mono-server4 --applications=/:"$PWD/src" --socket=tcp:127.0.0.1:9000 > .run/fastcgi.log 2>&1 &
echo $! > .run/fastcgi.pid
if [ -f .run/nginx.pid ] && kill -0 "$(cat .run/nginx.pid)" 2>/dev/null; then
    nginx -p "$PWD/" -c nginx.conf -s reload
else
    nginx -p "$PWD/" -c nginx.conf
fi

url=http://127.0.0.1:8080/IP/FixedHeadDetails.aspx
for _ in $(seq 60); do
    curl -sf -o /dev/null "$url" && break
    sleep 1
done
echo "$url"
