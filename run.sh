#!/bin/bash
# The payment mode site on this machine.
#   bash run.sh start   installs what is missing, starts MariaDB with the schema, builds, puts the
#                       sign-in stand-in in place and serves http://127.0.0.1:8080/ until stopped.
#   bash run.sh test    does the same with the site in the background, runs the tests against it,
#                       stops the services and ends with "N passed, N failed".
set -eu
cd "$(dirname "$0")"

install() {
    local need="" p
    for p in mono-complete mono-fastcgi-server4 nginx-light mariadb-server; do
        dpkg -s $p >/dev/null 2>&1 || need="$need $p"
    done
    if [ -n "$need" ]; then
        apt-get update -qq
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
    fi
    npm install --no-audit --no-fund --silent
}

database() {
    service mariadb start >/dev/null
    mysql -e "CREATE DATABASE IF NOT EXISTS billing; CREATE USER IF NOT EXISTS 'billing'@'localhost' IDENTIFIED BY 'billing'; GRANT ALL ON billing.* TO 'billing'@'localhost';"
    mysql billing < src/App_Data/schema.sql
}

build() {
    dotnet build src/App.vbproj -nologo -v q
    dotnet build stubs/Login.vbproj -nologo -v q -o src/bin
    cp stubs/Login.aspx src/Login.aspx
    mkdir -p src/Scripts src/jqueryui/css/cupertino
    cp node_modules/jquery/jquery.min.js src/Scripts/
    # The npm build of jQuery UI 1.10 is written for require(): its require lines are left out.
    sed '/require(/d' node_modules/jquery-ui/core.js node_modules/jquery-ui/datepicker.js > src/Scripts/jquery-ui.js
    cp node_modules/jquery-ui/themes/cupertino/jquery-ui.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
    cp -r node_modules/jquery-ui/themes/cupertino/images src/jqueryui/css/cupertino/
}

serve() {
    mkdir -p .run
    fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 > .run/mono.log 2>&1 &
    nginx -p "$PWD/" -c nginx.conf &
    trap 'kill $(jobs -p) 2>/dev/null; wait' EXIT
    for _ in $(seq 60); do
        curl -sf -o /dev/null http://127.0.0.1:8080/Login.aspx && return
        sleep 1
    done
    echo "the site did not answer" >&2
    return 1
}

install
database
build
serve
case "${1:-start}" in
start)
    echo "Serving http://127.0.0.1:8080/ (sign in at /Login.aspx); Ctrl+C stops."
    wait
    ;;
test)
    dotnet build tests/Tests.vbproj -nologo -v q
    set +e
    mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe tests/bin/Tests.dll -noshadow | tee .run/tests.log
    status=${PIPESTATUS[0]}
    set -e
    sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' .run/tests.log |
        awk '{ t += $1; e += $2; f += $3; s += $4 } END { printf "%d passed, %d failed\n", t - e - f - s, e + f }'
    service mariadb stop >/dev/null
    exit $status
    ;;
esac
