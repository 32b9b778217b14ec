#!/usr/bin/env bash
# The patient search's commands, run as root from anywhere:
#   scripts/site.sh test    install what is missing, build, start PostgreSQL and the site, run the tests, stop
#   scripts/site.sh start   the same set-up, then serve http://127.0.0.1:8080/OP/PatientSearch.aspx until stopped
set -euo pipefail
cd "$(dirname "$0")/.."
repo=$(pwd)

install_packages() {
    local missing=()
    command -v mono >/dev/null || missing+=(mono-complete)
    command -v fastcgi-mono-server4 >/dev/null || missing+=(mono-fastcgi-server4)
    command -v nginx >/dev/null || missing+=(nginx)
    command -v pg_ctlcluster >/dev/null || missing+=(postgresql)
    command -v x86_64-w64-mingw32-windres >/dev/null || missing+=(binutils-mingw-w64-x86-64)
    command -v curl >/dev/null || missing+=(curl)
    command -v node >/dev/null || missing+=(nodejs)
    if [ ${#missing[@]} -gt 0 ]; then
        apt-get update -q
        DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${missing[@]}"
    fi
}

start_database() {
    local version
    version=$(pg_lsclusters -h | awk 'NR==1 {print $1}')
    [ -n "$version" ] || { pg_createcluster 15 main; version=15; }
    if ! pg_lsclusters -h | awk '$4 == "online"' | grep -q .; then
        pg_ctlcluster "$version" main start
        started_database=$version
    fi
    for _ in $(seq 30); do su postgres -c "psql -qAtc 'select 1'" >/dev/null 2>&1 && break; sleep 1; done
    su postgres -c "psql -qAt" <<'SQL'
SELECT 'CREATE ROLE patientsearch LOGIN PASSWORD ''patientsearch''' WHERE NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'patientsearch')\gexec
SELECT 'CREATE DATABASE patientsearch OWNER patientsearch' WHERE NOT EXISTS (SELECT 1 FROM pg_database WHERE datname = 'patientsearch')\gexec
SQL
    PGOPTIONS="-c client_min_messages=warning" PGPASSWORD=patientsearch psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U patientsearch -d patientsearch -f db/schema.sql
}

start_site() {
    mkdir -p .run/tmp
    stop_site
    fastcgi-mono-server4 /applications=/:"$repo/src/" /socket=tcp:127.0.0.1:9000 /printlog=False > .run/fastcgi.log 2>&1 &
    echo $! > .run/fastcgi.pid
    nginx -p "$repo/" -c deploy/nginx.conf
    for _ in $(seq 60); do
        curl -sf -o /dev/null http://127.0.0.1:8080/SignIn.aspx && return 0
        sleep 1
    done
    echo "the site did not answer; see .run/fastcgi.log" >&2
    return 1
}

stop_site() {
    [ -f .run/nginx.pid ] && nginx -p "$repo/" -c deploy/nginx.conf -s quit 2>/dev/null || true
    [ -f .run/fastcgi.pid ] && kill "$(cat .run/fastcgi.pid)" 2>/dev/null || true
    rm -f .run/fastcgi.pid
    sleep 1
}

stop_all() {
    stop_site
    [ -z "$started_database" ] || pg_ctlcluster "$started_database" main stop
}

started_database=
install_packages
dotnet build src/App.vbproj -nologo -v q
start_database
start_site
case "${1:-}" in
    test)
        trap stop_all EXIT
        dotnet test tests/Tests.vbproj -nologo ;;
    start)
        trap stop_all EXIT INT TERM
        echo "Serving http://127.0.0.1:8080/OP/PatientSearch.aspx (Ctrl+C stops it)"
        wait ;;
    *) echo "usage: scripts/site.sh test|start" >&2; exit 2 ;;
esac
