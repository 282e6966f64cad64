#!/usr/bin/env bash
# Starts Code Blue Entry on this machine: installs the Debian packages it needs when they are missing, builds,
# makes sure PostgreSQL runs with the schema, serves src/ with fastcgi-mono-server4 behind nginx on 127.0.0.1
# and prints the address to open. Run it again to restart. PORT (8080) and FCGI_PORT (9000) change the ports.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
web="$top/src"
run="$top/.run"   # logs, pid files and the nginx configuration; not tracked
port=${PORT:-8080}
fcgi_port=${FCGI_PORT:-9000}

packages=(postgresql mono-fastcgi-server4 nginx-light llvm-14 curl libjs-jquery libjs-jquery-ui libjs-jquery-blockui
          libjs-jquery-timepicker chromium chromium-driver)
if ! dpkg -s "${packages[@]}" >/dev/null 2>&1; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -q && apt-get install -y -q --no-install-recommends "${packages[@]}"
fi

dotnet build "$web/App.vbproj" -nologo -v q

# PostgreSQL: the cluster, the role and database of web.config's connection string, the schema
cluster=$(pg_lsclusters -h | head -n 1 | awk '{print $1, $2}')
pg_ctlcluster $cluster start >/dev/null 2>&1 || true
sql() { runuser -u postgres -- psql -qAtc "$1"; }
[ "$(sql "SELECT 1 FROM pg_roles WHERE rolname = 'cas'")" = 1 ] || sql "CREATE ROLE cas LOGIN PASSWORD 'cas'"
[ "$(sql "SELECT 1 FROM pg_database WHERE datname = 'cas'")" = 1 ] || sql "CREATE DATABASE cas OWNER cas"
PGPASSWORD=cas PGOPTIONS=--client-min-messages=warning psql -h 127.0.0.1 -U cas -d cas -qX -v ON_ERROR_STOP=1 -f "$web/App_Data/CodeBlue.sql"

# the web host
mkdir -p "$run"
for pidfile in "$run"/*.pid; do
  [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null || true
done
sleep 1
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
  include /etc/nginx/mime.types;
  access_log $run/nginx-access.log;
  server {
    listen 127.0.0.1:$port;
    root $web;
    # jQuery, jQuery UI with its theme, blockUI and the timepicker addon: Debian's copies, at the paths the page names
    location = /Scripts/jquery.min.js { alias /usr/share/javascript/jquery/jquery.min.js; }
    location = /Scripts/jquery.blockUI.js { alias /usr/share/javascript/jquery-blockui/jquery.blockUI.js; }
    location ~ ^/Scripts/(jquery-ui-timepicker-addon\.(js|css))\$ { alias /usr/share/javascript/jquery-timepicker/\$1; }
    location /Scripts/JQueryUI/ { alias /usr/share/javascript/jquery-ui/; }
    location /App_Themes/Maintheme/Images/Theme1/ { alias /usr/share/javascript/jquery-ui/themes/base/; }
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_param PATH_INFO "";
      fastcgi_pass 127.0.0.1:$fcgi_port;
    }
  }
}
CONF
nohup fastcgi-mono-server4 /applications=/:"$web" /socket=tcp:127.0.0.1:$fcgi_port > "$run/mono.log" 2>&1 &
echo $! > "$run/mono.pid"
nginx -c "$run/nginx.conf"
for i in $(seq 60); do
  curl -sf -o /dev/null "http://127.0.0.1:$port/SignIn.axd" && break
  sleep 1
done
echo "Code Blue Entry: open http://127.0.0.1:$port/SignIn.axd (the sign-in stand-in) to sign in and open the page"
