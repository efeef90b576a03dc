#!/usr/bin/env bash
# Installs what is missing, builds the site and serves it on 127.0.0.1:8080.
# "bash run.sh" waits; "bash run.sh test" runs the tests and stops what it started.
set -e
cd "$(dirname "$0")"
packages="mono-complete mono-fastcgi-server4 nginx-light mariadb-server odbc-mariadb unixodbc llvm"
dpkg -s $packages >/dev/null 2>&1 || { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y $packages; }
service mariadb start
mysql -e "CREATE DATABASE IF NOT EXISTS qa; CREATE USER IF NOT EXISTS qa@localhost IDENTIFIED BY 'qa'; GRANT ALL ON qa.* TO qa@localhost"
mysql qa < src/App_Data/IncidentReport.sql
dotnet build src
mkdir -p src/obj/tmp
trap 'kill $(jobs -p) 2>/dev/null' EXIT
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 &
nginx -p "$PWD/src/obj" -c "$PWD/nginx.conf" -e stderr &
for i in $(seq 60); do (echo > /dev/tcp/127.0.0.1/9000) 2>/dev/null && (echo > /dev/tcp/127.0.0.1/8080) 2>/dev/null && break; sleep 1; done
if [ "$1" = test ]; then dotnet test tests; else wait; fi
