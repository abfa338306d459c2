#!/usr/bin/env bash
# Builds a site and serves it on 127.0.0.1:PORT through nginx and fastcgi-mono-server4.
# Usage: ./serve.sh QuizEngineWebDraftA 8080. Ctrl-C, or ending this script, stops both.
set -e
cd "$(dirname "$0")"
site=$(cd "$1" && pwd)
port=${2:-8080}
fcgi=$((port + 1000))
dotnet build "$site" -nologo -v q
run=$(mktemp -d)
cat > "$run/nginx.conf" <<EOF
daemon off;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  access_log off;
  server {
    listen 127.0.0.1:$port;
    location / {
      root $site;
      fastcgi_pass 127.0.0.1:$fcgi;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
EOF
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$fcgi &
nginx -c "$run/nginx.conf" -p "$run" &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
trap 'exit' INT TERM
echo "Serving $1 on http://127.0.0.1:$port/"
wait
