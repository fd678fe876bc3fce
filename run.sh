#!/usr/bin/env bash
# Builds the administration page and serves it on 127.0.0.1: PostgreSQL (database and schema
# created when missing), fastcgi-mono-server4 with src/ as the web root, nginx in front of it.
#   bash run.sh start   serves http://127.0.0.1:$PORT/ (8080) in the foreground until stopped
#   bash run.sh test    serves on $PORT (8081), runs the tests against it, then stops
set -eu
cd "$(dirname "$0")"
mode=${1:-start}
port=${PORT:-$([ "$mode" = test ] && echo 8081 || echo 8080)}
# The database settings of src/web.config's connection string.
db=navigation db_user=navigation db_password=navigation
work=$(mktemp -d)

pg_started=
if ! pg_ctlcluster 15 main status > /dev/null; then
    pg_ctlcluster 15 main start
    pg_started=1
fi
cleanup() {
    status=$?
    set +e
    [ -f "$work/nginx.pid" ] && nginx -p "$work" -c "$work/nginx.conf" -s stop 2> /dev/null
    [ -n "${mono_pid:-}" ] && kill "$mono_pid" 2> /dev/null && wait "$mono_pid" 2> /dev/null
    [ -n "$pg_started" ] && pg_ctlcluster 15 main stop
    rm -rf "$work"
    exit $status
}
trap cleanup EXIT
trap 'exit 130' INT TERM

as_postgres() { su postgres -c "psql -tAc \"$1\""; }
[ "$(as_postgres "SELECT 1 FROM pg_roles WHERE rolname = '$db_user'")" = 1 ] ||
    as_postgres "CREATE ROLE $db_user LOGIN PASSWORD '$db_password'"
[ "$(as_postgres "SELECT 1 FROM pg_database WHERE datname = '$db'")" = 1 ] ||
    as_postgres "CREATE DATABASE $db OWNER $db_user"
PGPASSWORD=$db_password psql -q -h 127.0.0.1 -U "$db_user" -d "$db" -f src/schema.sql

dotnet build src/App.vbproj -nologo -v quiet

fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$((port + 1000)) > "$work/mono.log" 2>&1 &
mono_pid=$!
cat > "$work/nginx.conf" <<CONF
daemon on;
pid $work/nginx.pid;
error_log $work/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $work;
    fastcgi_temp_path $work;
    server {
        listen 127.0.0.1:$port;
        root $PWD/src;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$((port + 1000));
        }
    }
}
CONF
nginx -p "$work" -c "$work/nginx.conf"
for i in $(seq 60); do
    curl -s -o /dev/null "http://127.0.0.1:$port/signin.aspx" && break
    sleep 1
done

if [ "$mode" = test ]; then
    dotnet build tests/Tests.vbproj -nologo -v quiet
    runner=$(ls ~/.nuget/packages/nunit.consolerunner/*/tools/nunit3-console.exe | tail -n 1)
    SITE_URL="http://127.0.0.1:$port" \
    DB_CONNECTION="Host=127.0.0.1;Database=$db;Username=$db_user;Password=$db_password" \
        mono "$runner" tests/bin/Tests.dll --inprocess --noheader --result="$work/TestResult.xml" || tests_status=$?
    sed -n 's/.*<test-run [^>]* passed="\([0-9]*\)" failed="\([0-9]*\)".*/\1 passed, \2 failed/p' "$work/TestResult.xml"
    exit "${tests_status:-0}"
else
    echo "Serving http://127.0.0.1:$port/navigation/administration.aspx (Ctrl-C stops)"
    wait "$mono_pid"
fi
