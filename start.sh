#!/usr/bin/env bash
# Builds the site and serves it with Mono's ASP.NET (fastcgi-mono-server4) behind nginx on
# 127.0.0.1:$PORT (8080 unless set) until Ctrl+C.
# Given a command (./start.sh dotnet test tests), it starts the site, waits until the page
# answers, runs the command with the page's address in SITE_URL, stops both servers and exits
# with the command's status.
set -u
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FCGI_PORT=$((PORT + 1))
SITE=$PWD/src
export SITE_URL=http://127.0.0.1:$PORT/AmortizationChart.aspx

dotnet build src/App.vbproj -nologo -v q || exit 1

run=$(mktemp -d)
# nginx's workers run as nobody and keep large posts in $run/body.
chmod 755 "$run"
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$PORT;
        root $SITE;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
        }
    }
}
CONF

fastcgi-mono-server4 /applications=/:$SITE/ /socket=tcp:127.0.0.1:$FCGI_PORT > "$run/mono.log" 2>&1 &
mono_pid=$!
stop() {
    nginx -e "$run/error.log" -c "$run/nginx.conf" -p "$run" -s stop 2> /dev/null
    kill "$mono_pid" 2> /dev/null
    wait "$mono_pid" 2> /dev/null
    rm -rf "$run"
}
trap stop EXIT
trap 'exit 130' INT TERM
nginx -e "$run/error.log" -c "$run/nginx.conf" -p "$run" || exit 1

for _ in $(seq 120); do
    curl -sf -o /dev/null "$SITE_URL" && break
    sleep 1
done
curl -sf -o /dev/null "$SITE_URL" || { cat "$run/mono.log" "$run/error.log"; exit 1; }

if [ $# -eq 0 ]; then
    echo "Serving $SITE_URL (Ctrl+C stops)"
    wait "$mono_pid"
else
    "$@"
fi
