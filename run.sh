#!/usr/bin/env bash
# bash run.sh start: installs what is missing, builds, starts PostgreSQL and the page behind nginx.
# bash run.sh test:  the same on a test database and ports of its own, runs the tests, stops it all.
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD

install() {
    local missing=""
    for p in mono-complete mono-fastcgi-server4 nginx-light postgresql binutils-mingw-w64-x86-64; do
        dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
    done
    if [ -n "$missing" ]; then
        apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
    fi
    [ -f node_modules/datatables/media/js/jquery.dataTables.js ] || npm install --no-audit --no-fund
}

build() {
    dotnet build src/App.vbproj -nologo -v q
    dotnet build stubs/SignIn.vbproj -nologo -v q
    mkdir -p site/jqueryui/js
    cp node_modules/jquery/jquery.js site/jqueryui/js/jquery-1.9.1.js
    cp node_modules/datatables/media/js/jquery.dataTables.js site/jqueryui/js/
}

psql_admin() { su postgres -c "psql -v ON_ERROR_STOP=1 -qtA $*"; }

# database NAME [fresh]: the role, the database and its schema; fresh drops the database first.
database() {
    pg_ctlcluster 15 main start 2>/dev/null || true
    [ -n "$(psql_admin "-c \"SELECT 1 FROM pg_roles WHERE rolname = 'pharmacystore'\"")" ] ||
        psql_admin "-c \"CREATE ROLE pharmacystore LOGIN PASSWORD 'pharmacystore'\""
    [ "${2:-}" != fresh ] || psql_admin "-c \"DROP DATABASE IF EXISTS $1 WITH (FORCE)\""
    if [ -z "$(psql_admin "-c \"SELECT 1 FROM pg_database WHERE datname = '$1'\"")" ]; then
        psql_admin "-c \"CREATE DATABASE $1 OWNER pharmacystore\""
        PGPASSWORD=pharmacystore psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U pharmacystore -d "$1" -f src/PharmacyStore.sql
    fi
}

# serve SITE_DIR PORT: fastcgi-mono-server4 on PORT+1000 behind nginx on 127.0.0.1:PORT.
serve() {
    local run=/tmp/pharmacystore-$2
    stop "$2"
    mkdir -p "$run"
    fastcgi-mono-server4 /applications=/:"$1" /socket=tcp:127.0.0.1:$(($2 + 1000)) >"$run/fastcgi.log" 2>&1 &
    echo $! >"$run/fastcgi.pid"
    cat >"$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$2;
        root $1;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_pass 127.0.0.1:$(($2 + 1000));
        }
    }
}
CONF
    nginx -c "$run/nginx.conf"
    for _ in $(seq 120); do
        curl -sf -o /dev/null "http://127.0.0.1:$2/Account/SignIn.aspx" && return 0
        sleep 1
    done
    echo "the page did not start: see $run/fastcgi.log" >&2
    return 1
}

stop() {
    local run=/tmp/pharmacystore-$1
    [ -f "$run/nginx.pid" ] && nginx -c "$run/nginx.conf" -s stop 2>/dev/null || true
    [ -f "$run/fastcgi.pid" ] && kill "$(cat "$run/fastcgi.pid")" 2>/dev/null || true
    rm -f "$run/nginx.pid" "$run/fastcgi.pid"
}

case "${1:-}" in
start)
    install
    build
    database pharmacystore
    serve "$top/site" 8080
    echo "Open http://127.0.0.1:8080/PharmacyStore/SupplierBillWiseInvoice.aspx"
    echo "Error log: $top/site/App_Data/ErrorLog.txt"
    ;;
test)
    install
    build
    database pharmacystore_test fresh
    export TEST_SITE_DIR=/tmp/pharmacystore-test-site
    rm -rf "$TEST_SITE_DIR" && cp -r site "$TEST_SITE_DIR" && rm -rf "$TEST_SITE_DIR/App_Data"
    sed -i 's/Database=pharmacystore;/Database=pharmacystore_test;/' "$TEST_SITE_DIR/web.config"
    trap 'stop 8081' EXIT
    serve "$TEST_SITE_DIR" 8081
    export TEST_SITE_URL=http://127.0.0.1:8081
    export TEST_DATABASE="Host=127.0.0.1;Database=pharmacystore_test;Username=pharmacystore;Password=pharmacystore"
    dotnet test tests/App.Tests.vbproj -nologo
    ;;
*)
    echo "usage: bash run.sh start|test" >&2
    exit 2
    ;;
esac
