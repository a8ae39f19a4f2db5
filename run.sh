#!/usr/bin/env bash
# Birth Entry Search. ./run.sh start: builds and serves the page; ./run.sh test: builds, serves, tests, stops; ./run.sh stop.
set -euo pipefail
cd "$(dirname "$0")"
URL=http://127.0.0.1:8088/IP/BirthEntrySearch.aspx

install() {
    local missing=""
    for p in mono:mono-complete fastcgi-mono-server4:mono-fastcgi-server4 nginx:nginx pg_ctlcluster:postgresql \
             x86_64-w64-mingw32-windres:binutils-mingw-w64-x86-64 cpp:cpp "$@"; do
        command -v "${p%%:*}" >/dev/null || PATH=$PATH:/usr/sbin command -v "${p%%:*}" >/dev/null || missing="$missing ${p#*:}"
    done
    if [ -n "$missing" ]; then
        apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
    fi
    [ -d node_modules ] || npm ci --no-audit --no-fund
}

build() {
    dotnet build src -nologo -v q
    mkdir -p site/Scripts site/CSS site/images site/jqueryui/css/cupertino
    cp node_modules/jquery/dist/jquery.min.js node_modules/jquery-ui-dist/jquery-ui.min.js \
       node_modules/datatables/media/js/jquery.dataTables.min.js site/Scripts/
    cp node_modules/datatables/media/css/jquery.dataTables.min.css site/CSS/jquery-DT-pagination.css
    cp node_modules/datatables/media/images/*.png site/images/
    cp node_modules/jquery-ui-themes/themes/cupertino/jquery-ui.min.css site/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
    cp -r node_modules/jquery-ui-themes/themes/cupertino/images site/jqueryui/css/cupertino/
}

cluster() { pg_lsclusters -h | head -1 | awk '{print $1, $2}'; }

database() {
    [ -n "$(cluster)" ] || pg_createcluster 15 main
    pg_ctlcluster $(cluster) start 2>/dev/null || true
    until su postgres -c "psql -qc 'SELECT 1'" >/dev/null 2>&1; do sleep 1; done
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_roles WHERE rolname = 'birthentry'\"" | grep -q 1 ||
        su postgres -c "psql -qc \"CREATE ROLE birthentry LOGIN PASSWORD 'birthentry'\""
    su postgres -c "psql -qtAc \"SELECT 1 FROM pg_database WHERE datname = 'birthentry'\"" | grep -q 1 ||
        su postgres -c "createdb -O birthentry birthentry"
    PGPASSWORD=birthentry psql -q -h 127.0.0.1 -U birthentry birthentry -f src/SqlDataLayer/BIRTHREGMAST.sql
}

start() {
    install "$@"
    build
    database
    stop
    nohup fastcgi-mono-server4 /applications=/:"$PWD/site" /socket=tcp:127.0.0.1:9001 > /tmp/birthentry-mono.log 2>&1 &
    /usr/sbin/nginx -p "$PWD" -c nginx.conf
    for _ in $(seq 60); do
        [ "$(curl -s -o /dev/null -w '%{http_code}' "$URL")" = 200 ] && { echo "Birth Entry Search: $URL"; return; }
        sleep 2
    done
    echo "the site did not answer; see /tmp/birthentry-mono.log" >&2
    return 1
}

stop() {
    [ -f /tmp/birthentry-nginx.pid ] && /usr/sbin/nginx -p "$PWD" -c nginx.conf -s stop 2>/dev/null || true
    pkill -f 'fastcgi-mono-server4.exe /applications=/:' || true
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        start chromium:chromium chromedriver:chromium-driver
        rc=0
        dotnet test tests -nologo || rc=$?
        stop
        pg_ctlcluster $(cluster) stop
        exit $rc ;;
    *) echo "usage: $0 start|test|stop" >&2; exit 2 ;;
esac
