#!/usr/bin/env bash
# Starts the site on http://127.0.0.1:$PORT/ (default 8080): builds it, starts PostgreSQL and creates the
# database with src/App_Data/Schema.sql when it is missing, puts the sign-in stand-in in place, then runs
# fastcgi-mono-server4 behind nginx.   ./start.sh [start|stop|test]
set -euo pipefail
cd "$(dirname "$0")"
ROOT=$PWD
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
RUN=$ROOT/.run

stop() {
    for name in nginx mono; do
        [ -f "$RUN/$name.pid" ] && kill "$(cat "$RUN/$name.pid")" 2>/dev/null || true
        rm -f "$RUN/$name.pid"
    done
}

case "${1:-start}" in
    stop) stop; exit 0 ;;
    test) "$0" start; trap stop EXIT; dotnet test tests; exit 0 ;;
esac

stop
dotnet build src/App.vbproj -nologo -v q
dotnet build stubs/Login/Login.vbproj -nologo -v q
cp stubs/Login/Login.ashx src/Login.ashx
mkdir -p "$RUN" src/App_Data/Mail

pg_ctlcluster 15 main status >/dev/null || pg_ctlcluster 15 main start
if ! runuser -u postgres -- psql -tAc "SELECT 1 FROM pg_database WHERE datname = 'teleconsult'" | grep -q 1; then
    runuser -u postgres -- psql -q -c "CREATE ROLE teleconsult LOGIN PASSWORD 'teleconsult'" -c "CREATE DATABASE teleconsult OWNER teleconsult"
    PGPASSWORD=teleconsult psql -q -h 127.0.0.1 -U teleconsult -d teleconsult -v ON_ERROR_STOP=1 -f src/App_Data/Schema.sql
fi

(cd src && MONO_IOMAP=all exec fastcgi-mono-server4 --applications=/:"$ROOT/src" --socket=tcp:127.0.0.1:$FASTCGI_PORT) > "$RUN/mono.log" 2>&1 &
echo $! > "$RUN/mono.pid"
cat > "$RUN/nginx.conf" <<CONF
pid $RUN/nginx.pid;
error_log $RUN/nginx.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$PORT;
        root $ROOT/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_split_path_info ^(.+?\.aspx)(/.*)\$;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO \$fastcgi_path_info;
            fastcgi_pass 127.0.0.1:$FASTCGI_PORT;
        }
    }
}
CONF
nginx -c "$RUN/nginx.conf"
for _ in $(seq 60); do
    curl -fso /dev/null "http://127.0.0.1:$PORT/Login.ashx" && break
    sleep 1
done
echo "The site is at http://127.0.0.1:$PORT/ (./start.sh stop stops it)"
