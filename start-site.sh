#!/usr/bin/env bash
# Starts the web site on 127.0.0.1: MariaDB on its own port with its own data folder, the database,
# its user and the schema with seed data where missing, the build, then fastcgi-mono-server4 behind
# nginx. Prints the address. "./start-site.sh stop" stops what it started.
# Settings (environment): EBIO_RUN_DIR (default .run), EBIO_WEB_PORT (8080), EBIO_DB_PORT (3307),
# EBIO_FCGI_PORT (9000).
set -euo pipefail
ROOT="$(cd "$(dirname "$0")" && pwd)"
RUN="${EBIO_RUN_DIR:-$ROOT/.run}"
WEB_PORT="${EBIO_WEB_PORT:-8080}"
DB_PORT="${EBIO_DB_PORT:-3307}"
FCGI_PORT="${EBIO_FCGI_PORT:-9000}"
SOCK="$RUN/mysql.sock"
mkdir -p "$RUN"
RUN="$(cd "$RUN" && pwd)"

stop_pid() { if [ -f "$1" ]; then kill "$(cat "$1")" 2>/dev/null || true; rm -f "$1"; fi; }
if [ "${1:-}" = "stop" ]; then
    stop_pid "$RUN/nginx.pid"; stop_pid "$RUN/fastcgi.pid"; stop_pid "$RUN/mysql.pid"
    exit 0
fi

# Database server
if [ ! -d "$RUN/mysql/mysql" ]; then
    mariadb-install-db --datadir="$RUN/mysql" --user="$(whoami)" --auth-root-authentication-method=socket >"$RUN/mariadb-install.log" 2>&1
fi
if ! mariadb-admin --socket="$SOCK" -u root ping >/dev/null 2>&1; then
    nohup mariadbd --no-defaults --datadir="$RUN/mysql" --port="$DB_PORT" --bind-address=127.0.0.1 \
        --socket="$SOCK" --pid-file="$RUN/mysql.pid" --user="$(whoami)" --log-error="$RUN/mariadb.log" >/dev/null 2>&1 &
    for _ in $(seq 60); do mariadb-admin --socket="$SOCK" -u root ping >/dev/null 2>&1 && break; sleep 0.5; done
fi

# Database, application user, schema and seed data
SETTINGS="$RUN/eBioServer.settings"
if [ ! -f "$SETTINGS" ]; then
    printf 'Provider=MY SQL\nServer=127.0.0.1\nPort=%s\nDatabase=ebioserver\nUserName=ebio\nPassword=%s\n' \
        "$DB_PORT" "$(openssl rand -hex 12)" >"$SETTINGS"
fi
DB_PASS="$(sed -n 's/^Password=//p' "$SETTINGS")"
mariadb --socket="$SOCK" -u root <<SQL
CREATE DATABASE IF NOT EXISTS ebioserver CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'ebio'@'127.0.0.1' IDENTIFIED BY '$DB_PASS';
CREATE USER IF NOT EXISTS 'ebio'@'localhost' IDENTIFIED BY '$DB_PASS';
GRANT ALL ON ebioserver.* TO 'ebio'@'127.0.0.1';
GRANT ALL ON ebioserver.* TO 'ebio'@'localhost';
SQL
mariadb --socket="$SOCK" -u root ebioserver <"$ROOT/eBioServerLibrary/Database/eBioServer.sql"

# Build, then copy the site (web.config keeps the IsAttendanceEnabled setting the site wrote)
dotnet build "$ROOT/Site/eBioServerSite.vbproj" -nologo -v q >"$RUN/build.log" 2>&1 || { cat "$RUN/build.log"; exit 1; }
mkdir -p "$RUN/site/FileUpload"
(cd "$ROOT/Site" && tar cf - --exclude=./obj --exclude=./web.config --exclude='*.vbproj' --exclude='*.vb' .) | (cd "$RUN/site" && tar xf -)
KEEP="$(grep -o '<add key="IsAttendanceEnabled" value="[^"]*" />' "$RUN/site/web.config" 2>/dev/null || true)"
cp "$ROOT/Site/web.config" "$RUN/site/web.config"
[ -z "$KEEP" ] || sed -i "s|<appSettings>|<appSettings>\n    $KEEP|" "$RUN/site/web.config"

# ODBC driver the parallel-database sync names (global.asax), for unixodbc with odbc-mariadb
mkdir -p "$RUN/odbc"
printf '[MySQL ODBC 8.1 ANSI Driver]\nDriver=libmaodbc.so\n' >"$RUN/odbc/odbcinst.ini"

# Web host
stop_pid "$RUN/fastcgi.pid"
ODBCSYSINI="$RUN/odbc" MONO_IOMAP=all EBIOSERVER_SETTINGS="$SETTINGS" nohup fastcgi-mono-server4 /applications=/:"$RUN/site" \
    /socket=tcp:127.0.0.1:"$FCGI_PORT" >"$RUN/fastcgi.log" 2>&1 &
echo $! >"$RUN/fastcgi.pid"
mkdir -p "$RUN/nginx"
cat >"$RUN/nginx/nginx.conf" <<NGINX
worker_processes 1;
pid $RUN/nginx.pid;
error_log $RUN/nginx/error.log;
events { worker_connections 256; }
http {
    access_log off;
    client_body_temp_path $RUN/nginx/body;
    fastcgi_temp_path $RUN/nginx/fastcgi;
    proxy_temp_path $RUN/nginx/proxy;
    uwsgi_temp_path $RUN/nginx/uwsgi;
    scgi_temp_path $RUN/nginx/scgi;
    client_max_body_size 50m;
    server {
        listen 127.0.0.1:$WEB_PORT;
        location / {
            root $RUN/site;
            fastcgi_pass 127.0.0.1:$FCGI_PORT;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
NGINX
stop_pid "$RUN/nginx.pid"
nginx -c "$RUN/nginx/nginx.conf" -p "$RUN/nginx" 2>>"$RUN/nginx/error.log"
for _ in $(seq 120); do
    [ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$WEB_PORT/Default.aspx")" = 200 ] && break
    sleep 0.5
done
echo "eBioServer is running at http://127.0.0.1:$WEB_PORT/Default.aspx"
