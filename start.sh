#!/bin/bash
# Starts the site: PostgreSQL with the schema, the FastCGI server for ASP.NET on Mono, and nginx in front of it.
# Builds the site first and places the npm packages' script and style files where the page points.
# Sourced by test.sh, it leaves SITE_URL and SITE_DIR set for the tests.
set -e
PORT=8080
SITE_DIR="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)/src"
SITE_URL="http://127.0.0.1:$PORT"
RUN_DIR=/tmp/mrd-site
export SITE_URL SITE_DIR

cd "$SITE_DIR/.."
[ -d node_modules ] || npm ci --no-audit --no-fund
mkdir -p src/Scripts src/CSS src/jqueryui/css/cupertino
cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui/dist/jquery-ui.min.js node_modules/php-date-formatter/js/php-date-formatter.min.js \
   node_modules/jquery-mousewheel/jquery.mousewheel.min.js node_modules/jquery-datetimepicker/build/jquery.datetimepicker.min.js src/Scripts/
cp node_modules/jquery-datetimepicker/build/jquery.datetimepicker.min.css src/CSS/jquery.datetimepicker.css
cp node_modules/jquery-ui-themes/themes/cupertino/jquery-ui.min.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r node_modules/jquery-ui-themes/themes/cupertino/images src/jqueryui/css/cupertino/
dotnet build src/App.vbproj

service postgresql start
as_postgres() { runuser -u postgres -- psql -v ON_ERROR_STOP=1 -qtAc "$1"; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = 'mrd'")" = 1 ] || as_postgres "CREATE ROLE mrd LOGIN PASSWORD 'mrd'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = 'mrd'")" = 1 ] || as_postgres "CREATE DATABASE mrd OWNER mrd"
PGPASSWORD=mrd psql -h localhost -U mrd -d mrd -v ON_ERROR_STOP=1 -q -f schema.sql

mkdir -p "$RUN_DIR"
pkill -f "nginx -p $RUN_DIR " || true
pkill -f "/socket=unix:$RUN_DIR/" || true
sleep 1
rm -f "$RUN_DIR/fastcgi.sock"
nohup fastcgi-mono-server4 /applications=/:"$SITE_DIR" /socket=unix:"$RUN_DIR/fastcgi.sock" >"$RUN_DIR/fastcgi.log" 2>&1 &
cat >"$RUN_DIR/nginx.conf" <<NGINX
user root;
pid $RUN_DIR/nginx.pid;
error_log $RUN_DIR/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$PORT;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME $SITE_DIR\$fastcgi_script_name;
            fastcgi_pass unix:$RUN_DIR/fastcgi.sock;
        }
    }
}
NGINX
nginx -p "$RUN_DIR" -c nginx.conf
for i in $(seq 60); do
    curl -sf -o /dev/null "$SITE_URL/css/EMRStyle.css" && break
    sleep 1
done
echo "The page: $SITE_URL/MRD/MRDDischargeAnalysisType.aspx?IpNo=...&Pt_No=...&AdmitDate=dd/MM/yyyy hh:mm:ss tt"
