#!/bin/bash
# Builds the site, makes its database from the schema when it is missing, and serves it on
# http://127.0.0.1:8090/ with fastcgi-mono-server4 behind nginx; nginx also serves the feed stand-ins
# of stubs/feeds under /feeds/. Ctrl-C (or `kill` of this script) stops both.
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
SITE=$ROOT/SFAnthemAJAXExample/src
RUN=$ROOT/.run

dotnet build "$SITE/SFAnthemAJAXExample.vbproj"
[ -f "$SITE/App_Data/StrataFrameSample.db" ] || sqlite3 "$SITE/App_Data/StrataFrameSample.db" ".read '$SITE/App_Data/StrataFrameSample.sql'"

mkdir -p "$RUN"
cat > "$RUN/nginx.conf" <<EOF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
    include /etc/nginx/mime.types;
    access_log off;
    client_body_temp_path $RUN;
    fastcgi_temp_path $RUN;
    server {
        listen 127.0.0.1:8090;
        root $SITE;
        rewrite ^/$ /Default.aspx;
        location /feeds/ {
            alias $ROOT/stubs/feeds/;
        }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:9090;
        }
    }
}
EOF

fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:9090 &
MONO=$!
nginx -c "$RUN/nginx.conf" -g 'daemon off;' &
NGINX=$!
trap 'kill $MONO $NGINX 2>/dev/null' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:8090/"
wait
