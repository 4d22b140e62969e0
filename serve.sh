#!/usr/bin/env bash
# Serves the built site (SITE, default src) on 127.0.0.1:PORT (default 8080) through
# fastcgi-mono-server4 on PORT+1 and nginx; Ctrl-C stops both.
set -e
here=$(cd "$(dirname "$0")" && pwd)
site=$(cd "${SITE:-$here/src}" && pwd)
port=${PORT:-8080}
run=$(mktemp -d)
[ -f "$site/App_Data/aspnetdb.sqlite" ] || sqlite3 "$site/App_Data/aspnetdb.sqlite" < "$site/App_Data/schema.sql"
sed -e "s#RUN#$run#g; s#FASTCGI_PORT#$((port + 1))#; s#PORT#$port#; s#SITE#$site#" "$here/nginx.conf" > "$run/nginx.conf"
fastcgi-mono-server4 /applications=/:"$site" /socket=tcp:127.0.0.1:$((port + 1)) &
nginx -p "$run" -c "$run/nginx.conf" &
trap 'kill $(jobs -p) 2>/dev/null; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
wait
