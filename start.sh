#!/usr/bin/env bash
# Starts the MRD site: PostgreSQL with the database (db/load.sh), the build, fastcgi-mono-server4 and nginx on
# 127.0.0.1; prints the start page's URL. PORT (8080) and FASTCGI_PORT (9000) may be set.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
bash db/load.sh
dotnet build src/App.vbproj -nologo -v q
mkdir -p run/tmp
[ -f run/nginx.pid ] && nginx -p "$PWD/run/" -c nginx.conf -s stop 2>/dev/null || true
pkill -f "fastcgi-mono-server4.exe /applications=/:$PWD/src/" || true
sleep 1
nohup fastcgi-mono-server4 /applications=/:"$PWD/src/" /socket=tcp:127.0.0.1:$FASTCGI_PORT > run/fastcgi.log 2>&1 &
cat > run/nginx.conf <<CONF
pid nginx.pid;
error_log nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path tmp; fastcgi_temp_path tmp; proxy_temp_path tmp; uwsgi_temp_path tmp; scgi_temp_path tmp;
    server {
        listen 127.0.0.1:$PORT;
        root $PWD/src;
        location /javascript/ { alias /usr/share/javascript/; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
nginx -p "$PWD/run/" -c nginx.conf
for i in $(seq 60); do
    curl -sf -o /dev/null "http://127.0.0.1:$PORT/Login.aspx" && break
    sleep 1
done
echo "MRD: http://127.0.0.1:$PORT/MRD/Default.aspx"
