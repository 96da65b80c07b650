#!/bin/bash
# Starts the site at http://127.0.0.1:$PORT/ (default 8080): nginx in front of fastcgi-mono-server4,
# both bound to 127.0.0.1, until stopped. SITE is the site's root (default src/, built first);
# its App_Data/Spirit.db is made from App_Data/schema.sql when it is missing.
set -e
cd "$(dirname "$0")"
stubs=$PWD/stubs
site=$(realpath "${SITE:-src}")
port=${PORT:-8080}
fastcgi_port=${FASTCGI_PORT:-9080}
run=$site/obj/host
mkdir -p "$run" "$site/Pictures"
[ -f "$site/App_Data/Spirit.db" ] || sqlite3 "$site/App_Data/Spirit.db" < "$site/App_Data/schema.sql" > /dev/null
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_max_body_size 20m;
    client_body_temp_path $run/body;
    fastcgi_temp_path $run/fastcgi;
    proxy_temp_path $run/proxy;
    uwsgi_temp_path $run/uwsgi;
    scgi_temp_path $run/scgi;
    server {
        listen 127.0.0.1:$port;
        root $site;
        location ~ ^/(App_Data|bin|obj)/ { return 403; }
        location / {
            fastcgi_pass 127.0.0.1:$fastcgi_port;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
PATH=$stubs:$PATH MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$fastcgi_port &
trap 'kill $! 2>/dev/null' EXIT
nginx -c "$run/nginx.conf"
