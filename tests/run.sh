#!/usr/bin/env bash
# Builds the site, serves a copy of it with a fresh database on 127.0.0.1:$TEST_PORT (8089 unless set)
# as start.sh does, runs the tests over HTTP, and stops the site.
set -eo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
port=${TEST_PORT:-8089}
dotnet build "$root/src" -nologo -v q
site=$(mktemp -d)
cp -r "$root/src/." "$site"
rm -rf "$site/obj" "$site"/App_Data/restaurants.db*
PORT=$port SITE=$site NOBUILD=1 "$root/start.sh" > "$site.log" 2>&1 &
server=$!
trap 'kill $server; wait $server; rm -rf "$site" "$site.log" "$site.test"' EXIT
until curl -sf -o /dev/null "http://127.0.0.1:$port/events.aspx"; do
    kill -0 $server 2>/dev/null || { cat "$site.log"; exit 1; }
    sleep 1
done
SITE_URL="http://127.0.0.1:$port/" SITE_DIR=$site dotnet test "$root/tests" -nologo | tee "$site.test"
sed -n 's/.*Failed: *\([0-9]*\), Passed: *\([0-9]*\).*/tests: \2 passed, \1 failed/p' "$site.test"
