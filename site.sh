#!/usr/bin/env bash
# The site's commands: build, start (prints the address), stop, and test (builds, starts the site,
# runs the tests against it and stops it). PORT sets the port on 127.0.0.1, RUN_DIR the folder of
# the running site's configuration, logs and socket.
set -eu
cd "$(dirname "$0")"
export PORT=${PORT:-8080}
export SITE_URL=http://127.0.0.1:$PORT
run=${RUN_DIR:-/tmp/tvregmasters}

build() {
  npm ci --no-audit --no-fund
  dotnet build src/App.vbproj
}

start() {
  mkdir -p "$run"
  cat > "$run/nginx.conf" <<CONF
user root;
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
  include /etc/nginx/mime.types;
  access_log off;
  client_body_temp_path $run;
  server {
    listen 127.0.0.1:$PORT;
    root $PWD/src;
    location ~ /(App_Data|bin|obj)/ { return 404; }
    location ~ \.aspx(/|\$) {
      fastcgi_split_path_info ^(.+\.aspx)(/.*)\$;
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO \$fastcgi_path_info;
      fastcgi_pass unix:$run/fastcgi.sock;
    }
  }
}
CONF
  rm -f "$run/fastcgi.sock"
  nohup fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=unix:"$run/fastcgi.sock" > "$run/fastcgi.log" 2>&1 &
  echo $! > "$run/fastcgi.pid"
  nginx -p "$run" -c "$run/nginx.conf"
  for _ in $(seq 60); do
    curl -sf -o /dev/null "$SITE_URL/TV/TVRegMasters.aspx" && { echo "$SITE_URL/TV/TVRegMasters.aspx"; return; }
    sleep 1
  done
  echo "the site did not answer; see $run" >&2; stop; return 1
}

stop() {
  [ -f "$run/nginx.pid" ] && nginx -p "$run" -c "$run/nginx.conf" -s stop || true
  [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
  rm -f "$run/fastcgi.pid"
}

case "${1:-}" in
  build) build ;;
  start) start ;;
  stop) stop ;;
  test) build; start; trap stop EXIT; dotnet test tests/Tests.vbproj ;;
  *) echo "usage: $0 build|start|stop|test" >&2; exit 2 ;;
esac
