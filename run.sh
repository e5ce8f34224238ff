#!/bin/bash
# ./run.sh test  - installs what is needed, builds, starts the site and runs the tests
# ./run.sh start - installs what is needed, builds and starts the site with the sample data
set -e
cd "$(dirname "$0")"
SITE=$PWD/site RUN=$PWD/.run PORT=${PORT:-8080}

install() {
  which fastcgi-mono-server4 nginx sqlite3 chromedriver x86_64-w64-mingw32-windres cpp >/dev/null 2>&1 || {
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete mono-fastcgi-server4 nginx sqlite3 \
      binutils-mingw-w64-x86-64 cpp chromium chromium-driver
  }
  npm install --no-audit --no-fund --silent
  mkdir -p "$SITE/jqueryui/js" "$SITE/jqueryui/css/cupertino"
  cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui-dist/jquery-ui.min.js "$SITE/jqueryui/js/"
  cp node_modules/jquery-ui-dist/jquery-ui.min.css "$SITE/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
  cp -r node_modules/jquery-ui-dist/images "$SITE/jqueryui/css/cupertino/"
  mkdir -p "$SITE/stubs" && cp stubs/*.aspx "$SITE/stubs/"
  dotnet build src -nologo -v q
}

start() {
  stop
  mkdir -p "$RUN" "$SITE/App_Data"
  rm -f "$SITE/App_Data/laundry.db" && cat db/schema.sql db/sample.sql | sqlite3 "$SITE/App_Data/laundry.db"
  cat > "$RUN/nginx.conf" <<CONF
daemon off; pid $RUN/nginx.pid; error_log $RUN/nginx.log;
events {}
http {
  access_log off; client_body_temp_path $RUN; fastcgi_temp_path $RUN; proxy_temp_path $RUN; uwsgi_temp_path $RUN; scgi_temp_path $RUN;
  server { listen 127.0.0.1:$PORT; root $SITE;
    location / { include /etc/nginx/fastcgi_params; fastcgi_param PATH_INFO ""; fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name; fastcgi_pass 127.0.0.1:9000; } }
}
CONF
  setsid fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:9000 >"$RUN/mono.log" 2>&1 & echo $! > "$RUN/mono.pid"
  setsid nginx -c "$RUN/nginx.conf" >"$RUN/nginx.out" 2>&1 &
  for i in $(seq 60); do curl -sf -o /dev/null "http://127.0.0.1:$PORT/stubs/SignIn.aspx" && break; sleep 1; done
  echo "Site: http://127.0.0.1:$PORT/Laundry/LaundryHome.aspx"
}

stop() {
  [ -f "$RUN/mono.pid" ] && kill "$(cat "$RUN/mono.pid")" 2>/dev/null || true
  [ -f "$RUN/nginx.pid" ] && kill "$(cat "$RUN/nginx.pid")" 2>/dev/null || true
  sleep 1
}

case "$1" in
  start) install; start ;;
  stop) stop ;;
  test) install; start
    export SITE_URL=http://127.0.0.1:$PORT
    status=0; dotnet test tests -nologo || status=$?; stop; exit $status ;;
  *) echo "usage: $0 start|stop|test"; exit 2 ;;
esac
