#!/bin/sh
# Starts the database and the site.
cd "$(dirname "$0")"
service postgresql start
su postgres -c "createuser pharmacy; createdb -O pharmacy pharmacy; psql -c \"ALTER ROLE pharmacy PASSWORD 'pharmacy'\"" 2>/dev/null
PGPASSWORD=pharmacy psql -h localhost -U pharmacy -qf src/schema.sql
dotnet build src/App.vbproj || exit 1
pkill -f fastcgi-mono
PATH=$PWD/stubs:$PATH nohup fastcgi-mono-server4 /applications=/:$PWD/src /socket=tcp:127.0.0.1:9000 >/tmp/fastcgi.log 2>&1 &
echo "server { listen 127.0.0.1:8080; root $PWD/src; location / { include fastcgi_params; fastcgi_pass 127.0.0.1:9000;
 fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name; fastcgi_param PATH_INFO ''; } }" >/etc/nginx/sites-enabled/default
sleep 2
nginx -s reload 2>/dev/null || nginx
