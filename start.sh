#!/usr/bin/env bash
# Serves one site at http://127.0.0.1:PORT/ until stopped: bash start.sh SITE_FOLDER PORT
set -eu
shopt -s nullglob
here=$(cd "$(dirname "$0")" && pwd)
site=$(cd "$1" && pwd)
port=$2
fcgi=$((port + 10000))
export PATH="$here/stubs:$PATH" MONO_IOMAP=all
for schema in "$site"/App_Data/*.sql; do
  [ -f "${schema%.sql}.sqlite" ] || sqlite3 "${schema%.sql}.sqlite" < "$schema"
done
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  access_log off;
  client_max_body_size 4m;
  server {
    listen 127.0.0.1:$port;
    root $site;
    location / {
      fastcgi_pass 127.0.0.1:$fcgi;
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
    }
  }
}
CONF
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$fcgi &
trap 'kill $! 2>/dev/null' EXIT
nginx -c "$run/nginx.conf"
