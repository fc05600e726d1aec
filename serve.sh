#!/bin/bash
# Serves a built site folder with Debian's fastcgi-mono-server4 behind nginx, in the foreground until stopped.
# Usage: ./serve.sh [SITE_FOLDER=src] [PORT=8080] [FASTCGI_PORT=9000]
set -e
site=$(cd "${1:-src}" && pwd)
port=${2:-8080}
fcgi=${3:-9000}
run=$(mktemp -d)
mkdir -p "$run/body" "$run/fastcgi" "$run/proxy" "$run/scgi" "$run/uwsgi"
cat > "$run/nginx.conf" <<CONF
user root;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  include /etc/nginx/mime.types;
  access_log off;
  client_body_temp_path $run/body; fastcgi_temp_path $run/fastcgi; proxy_temp_path $run/proxy;
  scgi_temp_path $run/scgi; uwsgi_temp_path $run/uwsgi;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location /javascript/ { alias /usr/share/javascript/; }
    location / {
      fastcgi_pass 127.0.0.1:$fcgi;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:"$fcgi" &
nginx -c "$run/nginx.conf" -g 'daemon off;' &
echo "Serving $site on http://127.0.0.1:$port/"
wait
