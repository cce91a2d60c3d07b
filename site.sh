#!/usr/bin/env bash
# bash site.sh start: builds, lays the database if missing, serves http://127.0.0.1:8080/ until stopped
# bash site.sh test: builds, lays a fresh database, serves the site on port 8081, runs the tests, stops the site
set -e
cd "$(dirname "$0")"
mode=${1:-start}
port=8080
[ "$mode" = test ] && port=8081 && rm -f src/App_Data/Bridge.db
dotnet build src/App.vbproj -nologo -v q
[ -f src/App_Data/Bridge.db ] || sqlite3 src/App_Data/Bridge.db < src/App_Data/Bridge.sql
mkdir -p .run
sed "s/PORT/$port/; s/FASTCGI/$((port + 1000))/" nginx.conf > .run/nginx.conf
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$((port + 1000)) &
nginx -p "$PWD/.run" -c nginx.conf &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
if [ "$mode" = test ]; then
    until curl -sf -o /dev/null http://127.0.0.1:$port/rematelista.aspx; do sleep 1; done
    SITE_URL=http://127.0.0.1:$port/ dotnet test tests/Tests.vbproj
else
    echo "Serving http://127.0.0.1:$port/rematelista.aspx"
    wait
fi
