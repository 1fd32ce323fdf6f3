#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1:$PORT (8080 unless set) with fastcgi-mono-server4 behind
# nginx, creating the database from App_Data/schema.sql when it is missing. Ctrl-C stops both.
# SITE serves another copy of src/ and NOBUILD=1 skips the build (tests/run.sh uses both).
set -e
root=$(cd "$(dirname "$0")" && pwd)
PORT=${PORT:-8080}
SITE=${SITE:-$root/src}
[ -n "$NOBUILD" ] || dotnet build "$root/src" -nologo -v q
[ -f "$SITE/App_Data/restaurants.db" ] || sqlite3 "$SITE/App_Data/restaurants.db" < "$SITE/App_Data/schema.sql"
run=$(mktemp -d)
sed -e "s|@PORT@|$PORT|; s|@SITE@|$SITE|; s|@RUN@|$run|" "$root/nginx.conf" > "$run/nginx.conf"
export PATH="$root/stubs:$PATH"
fastcgi-mono-server4 /applications=/:"$SITE"/ /socket=unix:"$run/fastcgi.socket" &
nginx -c "$run/nginx.conf" &
trap 'kill $(jobs -p) 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
echo "Serving $SITE on http://127.0.0.1:$PORT/"
wait
