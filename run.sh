#!/bin/bash
# bash run.sh start: builds, makes the database if there is none and serves the site on http://127.0.0.1:8080/
# bash run.sh test: installs what is missing, builds, makes a fresh database, serves the site and runs the tests
set -e
cd "$(dirname "$0")"
SRC=$PWD/src
RUN=/tmp/app-site
PKGS="mono-fastcgi-server4 nginx-light libmono-sqlite4.0-cil sqlite3 curl"
if [ "$1" = test ]; then
  dpkg -s $PKGS >/dev/null 2>&1 || { apt-get update; DEBIAN_FRONTEND=noninteractive apt-get install -y $PKGS; }
  rm -f src/App_Data/site.db
fi
dotnet build src/App.vbproj
[ -f src/App_Data/site.db ] || sqlite3 src/App_Data/site.db < src/App_Data/schema.sql
mkdir -p $RUN
cat > $RUN/nginx.conf <<CONF
daemon off;
pid $RUN/nginx.pid;
error_log $RUN/error.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:8080;
    root $SRC;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
CONF
fastcgi-mono-server4 /applications=/:$SRC/ /socket=tcp:127.0.0.1:9000 > $RUN/mono.log 2>&1 &
MONO_PID=$!
nginx -c $RUN/nginx.conf &
NGINX_PID=$!
trap 'kill $MONO_PID $NGINX_PID' EXIT
for i in $(seq 60); do curl -sf -o /dev/null http://127.0.0.1:8080/admin/Company_AboutDictionaryview.aspx && break; sleep 1; done
if [ "$1" = test ]; then
  dotnet test tests
else
  echo "http://127.0.0.1:8080/admin/CompanyAwardsDictionarydelete.aspx?AwardsID=1&LanguageID=1"
  echo "http://127.0.0.1:8080/admin/Company_AboutDictionaryview.aspx?AboutID=1&LanguageID=1"
  wait
fi
