#!/bin/bash
# Starts MariaDB and serves src/ at 127.0.0.1:8080, logs in logs/
pkill -f 'mono-server4|nginx.conf'
set -e
cd "$(dirname "$0")"
mkdir -p logs
service mariadb start
mysql < src/App_Data/schema.sql
dotnet build src/App.vbproj -nologo -v q > logs/build.log
fastcgi-mono-server4 /applications=/:$PWD/src /socket=tcp:127.0.0.1:9000 > logs/fastcgi.log 2>&1 &
nginx -p $PWD -c nginx.conf
for i in $(seq 90); do
  curl -sfo /dev/null 127.0.0.1:8080/DocumentTemplateSetting.aspx && exit
  sleep 2
done
exit 1
