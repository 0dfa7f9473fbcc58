#!/usr/bin/env bash
# Starts the ward patient search on http://127.0.0.1:$PORT (8080 by default): builds the site,
# creates the demo database from src/App_Data/Hospital.sql when it is absent, and runs
# fastcgi-mono-server4 behind nginx until Ctrl+C.
set -euo pipefail
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-9000}
ROOT=$PWD

npm ci --no-audit --no-fund
dotnet build src/App.vbproj
[ -f src/App_Data/Hospital.db ] || sqlite3 src/App_Data/Hospital.db < src/App_Data/Hospital.sql
mkdir -p run
sed -e "s|@ROOT@|$ROOT|g" -e "s|@PORT@|$PORT|g" -e "s|@FASTCGI_PORT@|$FASTCGI_PORT|g" nginx.conf > run/nginx.conf

fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" &
FASTCGI=$!
nginx -p "$ROOT/run/" -c "$ROOT/run/nginx.conf" -g 'daemon off;' &
NGINX=$!
trap 'kill $FASTCGI $NGINX 2>/dev/null' EXIT
trap 'exit 130' INT TERM
echo "Sign in: http://127.0.0.1:$PORT/SignIn.aspx?UserCode=NURSE1&HoCode=H01&NSCode=NS01,NS02"
wait
