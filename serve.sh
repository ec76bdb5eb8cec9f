#!/usr/bin/env bash
# Builds the page and serves src/ on 127.0.0.1:$PORT (default 8080): nginx in front of Mono's
# fastcgi-mono-server4 on $PORT + 1. Ctrl-C or SIGTERM stops both.
# `bash serve.sh test` runs the tests against the site instead, then stops it.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=$((PORT + 1))
dotnet build src/App.vbproj -nologo -v q
run=$(mktemp -d)
cat > "$run/nginx.conf" <<CONF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run;
    proxy_temp_path $run;
    fastcgi_temp_path $run;
    uwsgi_temp_path $run;
    scgi_temp_path $run;
    server {
        listen 127.0.0.1:$PORT;
        root $PWD/src;
        location ~ ^/(bin|obj)/ { return 404; }
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
fastcgi-mono-server4 /applications=/:$PWD/src/ /socket=tcp:127.0.0.1:$FASTCGI_PORT &
nginx -c "$run/nginx.conf" &
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$run"' EXIT
trap 'exit 130' INT TERM
if [ "${1:-}" = test ]; then
    until curl -sfo /dev/null "http://127.0.0.1:$PORT/App_Themes/stylesheet-8000.css"; do sleep 1; done
    SITE_URL=http://127.0.0.1:$PORT dotnet test tests/Tests.vbproj -nologo
else
    wait
fi
