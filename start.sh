#!/bin/bash
# Serves the web service (SelvoroSolritorSecurity) at http://localhost:1894/ and the admin site
# (SelvoroSolritorWeb) at http://localhost:8080/: fastcgi-mono-server4 behind nginx, both on
# 127.0.0.1.
# "./start.sh stop" stops both. Build first (dotnet build Security.sln).
set -e
root=$(cd "$(dirname "$0")" && pwd)
run="$root/run"

stop() {
    for pidfile in "$run"/nginx.pid "$run"/fastcgi-*.pid; do
        [ -f "$pidfile" ] || continue
        pid=$(cat "$pidfile")
        kill "$pid" 2>/dev/null || true
        for i in $(seq 1 50); do kill -0 "$pid" 2>/dev/null || break; sleep 0.2; done
        rm -f "$pidfile"
    done
}
stop
[ "$1" = stop ] && exit 0

mkdir -p "$run/tmp"
service="$root/SelvoroSolritorSecurity/src"
site="$root/SelvoroSolritorWeb/src"
[ -f "$service/App_Data/aspnetdb.sqlite" ] || sqlite3 "$service/App_Data/aspnetdb.sqlite" < "$service/App_Data/schema.sql"

fastcgi() { # name physical-path fastcgi-port
    PATH="$root/stubs:$PATH" nohup fastcgi-mono-server4 --applications=/:"$2" \
        --socket=tcp:127.0.0.1:"$3" --logfile="$run/$1.log" --loglevels=Standard \
        >"$run/$1.out" 2>&1 &
    echo $! >"$run/fastcgi-$1.pid"
}
fastcgi service "$service" 9001
fastcgi site "$site" 9003

server() { # port physical-path fastcgi-port
    cat <<CONF
    server {
        listen 127.0.0.1:$1;
        server_name localhost;
        root $2;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$3;
        }
    }
CONF
}
cat >"$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events { worker_connections 64; }
http {
    access_log off;
    client_body_temp_path $run/tmp/body;
    fastcgi_temp_path $run/tmp/fastcgi;
    proxy_temp_path $run/tmp/proxy;
    uwsgi_temp_path $run/tmp/uwsgi;
    scgi_temp_path $run/tmp/scgi;
$(server 1894 "$service" 9001)
$(server 8080 "$site" 9003)
}
CONF
nginx -p "$run" -c "$run/nginx.conf"

# The first request makes each application start; wait until both answer.
for url in http://localhost:1894/MembershipProvider.asmx http://localhost:8080/Default.aspx; do
    for i in $(seq 1 120); do
        code=$(curl -s -o /dev/null -w '%{http_code}' "$url" || true)
        [ "$code" = 200 ] && break
        sleep 1
    done
    echo "$url: $code"
done
