#!/bin/bash
# Builds and starts the site: MariaDB with the schema, fastcgi-mono-server4 and nginx (stubs/nginx.conf).
# The page: http://127.0.0.1:8080/EMR/InfertilitySummary.aspx
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj
/etc/init.d/mariadb start
mysql < db/schema.sql
mkdir -p run
nginx -p "$PWD" -c stubs/nginx.conf -s stop 2>/dev/null || true
pkill -f fastcgi-mono-server4 || true
PATH="$PWD/stubs:$PATH" nohup fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 > run/fastcgi.log 2>&1 &
nginx -p "$PWD" -c stubs/nginx.conf
for i in $(seq 60); do curl -sf -o /dev/null http://127.0.0.1:8080/EMR/InfertilitySummary.aspx && exit 0; sleep 1; done
echo "the site did not answer; see run/fastcgi.log" >&2; exit 1
