#!/usr/bin/env bash
# ./site.sh start: builds, starts MariaDB and the site on http://127.0.0.1:8080 until Ctrl+C.
# ./site.sh test:  builds, starts them, runs the tests and stops the site again.
set -euo pipefail
cd "$(dirname "$0")"
mkdir -p logs

build() {
    npm install --prefix src --no-audit --no-fund >logs/npm.log
    dotnet build src/App.vbproj -nologo -v q
}

database() {
    mysqladmin ping >/dev/null 2>&1 || /etc/init.d/mariadb start >logs/mariadb.log
    mysql <src/schema.sql
}

up() {
    fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 >logs/fastcgi.log 2>&1 &
    nginx -p "$PWD/" -c "$PWD/nginx.conf" >logs/nginx.log 2>&1 &
    trap down EXIT
    for _ in $(seq 120); do
        curl -sf -o /dev/null http://127.0.0.1:8080/HK/FloorMaster.aspx && return
        sleep 1
    done
    echo "the site did not start; see logs/" >&2
    return 1
}

down() {
    kill $(jobs -p) 2>/dev/null || true
    wait
}

build
database
case "${1:-start}" in
    start)
        up
        echo "http://127.0.0.1:8080/HK/FloorMaster.aspx"
        wait ;;
    test)
        up
        dotnet test tests -nologo ;;
esac
