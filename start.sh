#!/bin/bash
# Starts the Account Statement site on 127.0.0.1: MariaDB with the schema and sample data, the
# page built into site/bin, fastcgi-mono-server4 and nginx. Prints the page's URL.
set -e
cd "$(dirname "$0")"
pgrep -x mariadbd >/dev/null || (mysqld_safe >/dev/null 2>&1 &)
for i in $(seq 60); do mysqladmin -uroot status >/dev/null 2>&1 && break; sleep 1; done
mysql -uroot < db/schema.sql
mysql -uroot helpdesk < db/sample.sql
dotnet build src -nologo -v:q
mkdir -p run /tmp/accountstatement-mail
[ -f run/nginx.pid ] && kill "$(cat run/nginx.pid)" 2>/dev/null && sleep 1
pkill -f "fastcgi-mono-server4.exe --applications=/:$PWD/site" && sleep 1
nohup fastcgi-mono-server4 --applications=/:"$PWD/site" --socket=tcp:127.0.0.1:9000 >run/fastcgi.log 2>&1 &
nginx -p "$PWD/" -c "$PWD/nginx.conf"
url=http://127.0.0.1:8080/AccountStatement.aspx?ClientId=1
for i in $(seq 60); do curl -sf -o /dev/null "$url" && break; sleep 1; done
echo "$url"
