#!/bin/bash
# Builds, starts and tests the Outside Lab Delivery Marking screen on this machine (as root).
#   ./run.sh install   the Debian and NuGet packages that the build, the start and the tests need
#   ./run.sh start     builds; starts PostgreSQL (database made anew with the schema and the sample
#                      data), mod-mono-server4 and Apache; prints the URL to open
#   ./run.sh stop      stops, by process id, what start started
#   ./run.sh test      start, the tests, stop
# Settings: PORT (Apache, 8080 by default), MONO_PORT (mod-mono-server4, 9000 by default).
set -euo pipefail
cd "$(dirname "$0")"
export PORT=${PORT:-8080} MONO_PORT=${MONO_PORT:-9000} RUN_DIR=$PWD/run SITE_DIR=$PWD/src
PACKAGES="mono-complete apache2 libapache2-mod-mono mono-apache-server4 postgresql libjs-jquery libjs-jquery-ui chromium chromium-driver curl"
export PGPASSWORD=hospital

install() {
    if ! dpkg -s $PACKAGES >/dev/null 2>&1; then
        apt-get update
        DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $PACKAGES
    fi
    dotnet restore src/App.vbproj
    if [ -f tests/Tests.vbproj ]; then dotnet restore tests/Tests.vbproj; fi
}

start() {
    stop
    install
    dotnet build src/App.vbproj
    mkdir -p run
    if ! pg_ctlcluster 15 main status >/dev/null 2>&1; then
        pg_ctlcluster 15 main start
        head -1 /var/run/postgresql/15-main.pid > run/postgres.pid
    fi
    runuser -u postgres -- psql -q -v ON_ERROR_STOP=1 <<'SQL'
SELECT 'CREATE ROLE hospital LOGIN PASSWORD ''hospital''' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'hospital')\gexec
DROP DATABASE IF EXISTS hospital WITH (FORCE);
CREATE DATABASE hospital OWNER hospital;
SQL
    psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U hospital -d hospital -f src/App_Data/schema.sql -f stubs/sample-data.sql
    mod-mono-server4 --address 127.0.0.1 --port "$MONO_PORT" --applications "/:$SITE_DIR" --nonstop > run/mono.log 2>&1 &
    echo $! > run/mono.pid
    apache2 -f "$PWD/conf/httpd.conf" -k start
    for _ in $(seq 60); do
        if [ "$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$PORT/SignIn.aspx")" = 200 ]; then
            echo "Open http://127.0.0.1:$PORT/SignIn.aspx"
            return
        fi
        sleep 1
    done
    echo "The site did not answer; see run/" >&2
    return 1
}

stop() {
    for name in httpd mono postgres; do
        if [ -f "run/$name.pid" ]; then
            pid=$(cat "run/$name.pid")
            kill "$pid" 2>/dev/null || true
            while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
            rm -f "run/$name.pid"
        fi
    done
}

test() {
    start
    trap stop EXIT
    dotnet test tests/Tests.vbproj
}

"$@"
