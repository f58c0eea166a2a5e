#!/bin/sh
# The Travel System's dictionary grids under Mono: build, start, stop, test.
#   ./site.sh build   build src/App.vbproj into site/bin and install CKEditor into site/Admin/ckeditor
#   ./site.sh start   build, make site/App_Data/travel.db from schema.sql when missing, start
#                     mono-fastcgi-server4 and nginx on 127.0.0.1 (PORT, default 8080)
#   ./site.sh stop    stop both
#   ./site.sh test    build, start on a fresh database, run the tests, stop
set -e
cd "$(dirname "$0")"
ROOT=$(pwd)
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
RUN=$ROOT/.run
export MONO_IOMAP=all

build() {
  dotnet build src/App.vbproj -nologo -v q
  if [ ! -f site/Admin/ckeditor/ckeditor.js ]; then
    npm install --no-save --no-audit --no-fund --prefix "$RUN/npm" ckeditor4@4.22.1 >/dev/null
    rm -rf site/Admin/ckeditor && cp -r "$RUN/npm/node_modules/ckeditor4" site/Admin/ckeditor
  fi
}

start() {
  build
  [ -f site/App_Data/travel.db ] || sqlite3 site/App_Data/travel.db < site/App_Data/schema.sql
  mkdir -p "$RUN/nginx"
  cat > "$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx-error.log;
events {}
http {
  access_log off;
  client_body_temp_path $RUN/nginx/body;
  fastcgi_temp_path $RUN/nginx/fastcgi;
  proxy_temp_path $RUN/nginx/proxy;
  uwsgi_temp_path $RUN/nginx/uwsgi;
  scgi_temp_path $RUN/nginx/scgi;
  server {
    listen 127.0.0.1:$PORT;
    root $ROOT/site;
    location / {
      fastcgi_pass 127.0.0.1:$FCGI_PORT;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF
  fastcgi-mono-server4 /applications=/:"$ROOT/site" /socket=tcp:127.0.0.1:$FCGI_PORT > "$RUN/mono.log" 2>&1 &
  echo $! > "$RUN/mono.pid"
  nginx -c "$RUN/nginx.conf"
  i=0
  until curl -sf -o /dev/null "http://127.0.0.1:$PORT/Admin/Company_AboutDictionarygrid.aspx?AboutID=1"; do
    i=$((i + 1)); [ $i -lt 60 ] || { echo "the site did not answer; see $RUN/mono.log" >&2; exit 1; }
    sleep 1
  done
  echo "Started on http://127.0.0.1:$PORT/ :"
  for grid in Company_AboutDictionary:AboutID CompanyBranchDictionary:BranchID CompanyBranchContactDictionary:ContactID CompanyFAQDictionary:FAQID; do
    echo "  http://127.0.0.1:$PORT/Admin/DictionaryGridHost.aspx?grid=${grid%%:*}&${grid##*:}=1"
    echo "  http://127.0.0.1:$PORT/Admin/${grid%%:*}grid.aspx?${grid##*:}=1"
  done
}

stop() {
  [ -f "$RUN/nginx.pid" ] && nginx -c "$RUN/nginx.conf" -s stop 2>/dev/null || true
  [ -f "$RUN/mono.pid" ] && kill "$(cat "$RUN/mono.pid")" 2>/dev/null || true
  rm -f "$RUN/nginx.pid" "$RUN/mono.pid"
}

case "$1" in
  build) build ;;
  start) start ;;
  stop) stop ;;
  test)
    stop
    rm -f site/App_Data/travel.db
    start
    trap stop EXIT
    SITE_URL="http://127.0.0.1:$PORT" dotnet test tests/App.Tests/App.Tests.vbproj -nologo
    ;;
  *) echo "usage: $0 build|start|stop|test" >&2; exit 2 ;;
esac
