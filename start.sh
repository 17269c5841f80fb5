#!/usr/bin/env bash
# Serves the site on http://127.0.0.1:PORT/ with Mono's FastCGI server behind nginx, in the
# foreground, until stopped. Usage: ./start.sh [web root, default src] [port, default 8080]
set -e
ROOT=$(cd "${1:-$(dirname "$0")/src}" && pwd)
PORT=${2:-8080}
[ -f "$ROOT/App_Data/App.db" ] || sqlite3 "$ROOT/App_Data/App.db" < "$ROOT/App_Data/schema.sql"
RUN=$(mktemp -d)
export MONO_IOMAP=all
fastcgi-mono-server4 --applications=/:"$ROOT" --socket=unix:"$RUN/fcgi.sock" &
FCGI=$!
trap 'kill $FCGI $NGINX 2>/dev/null; rm -rf "$RUN"' EXIT
trap 'exit 0' INT TERM
cat > "$RUN/nginx.conf" <<CONF
$( [ "$(id -u)" = 0 ] && echo "user root;" )
daemon off;
pid $RUN/nginx.pid;
error_log stderr;
events {}
http {
    access_log off;
    client_body_temp_path $RUN/body;
    fastcgi_temp_path $RUN/fastcgi;
    proxy_temp_path $RUN/proxy;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass unix:$RUN/fcgi.sock;
        }
    }
}
CONF
nginx -e stderr -p "$RUN" -c "$RUN/nginx.conf" &
NGINX=$!
wait $NGINX
