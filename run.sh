#!/usr/bin/env bash
# Builds the solution, starts PostgreSQL (with the schema), the data API stand-in, and then either
# runs the tests (./run.sh test) or the program (./run.sh start). See README.md.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all DOTNET_CLI_UI_LANGUAGE=en
PORT=${PCP_API_PORT:-5080}
DB=${PCP_DB:-pcp}
PGPASS=${PCP_PG_PASSWORD:-postgres}

psql_su() { su postgres -c "psql -v ON_ERROR_STOP=1 -qtA $*"; }

database() { # $1 = database name, $2 = "fresh" to create it anew
    local ver
    ver=$(ls /etc/postgresql | sort -n | tail -1)
    pg_ctlcluster "$ver" main start 2>/dev/null || true
    for _ in $(seq 30); do psql_su "-c 'select 1'" >/dev/null 2>&1 && break; sleep 1; done
    psql_su "-c \"alter user postgres password '$PGPASS'\"" >/dev/null
    [ "${2:-}" = fresh ] && psql_su "-c 'drop database if exists $1'" >/dev/null
    if [ -z "$(psql_su "-c \"select 1 from pg_database where datname='$1'\"")" ]; then
        psql_su "-c 'create database $1'" >/dev/null
        psql_su "-d $1 -f ElreLor/db/schema.sql" >/dev/null
        psql_su "-d $1 -f ElreLor/db/seed.sql" >/dev/null
        # The company's database settings (copied into each new site) name this database, so that the
        # reports that read it themselves (FastReport's OS template) reach it.
        echo "update dbo.empresas set servidor = '127.0.0.1', bancodedados = :'db', login = 'postgres', senha = :'pw'" |
            su postgres -c "psql -qtA -v ON_ERROR_STOP=1 -d $1 -v db=$1 -v pw=$PGPASS" >/dev/null
    fi
}

api() { # starts the API stand-in on 127.0.0.1:$PORT for database $1
    export PCP_API_PORT=$PORT PCP_PG="Host=127.0.0.1;Username=postgres;Password=$PGPASS;Database=$1"
    export PCP_API_SERVER="http://127.0.0.1:$PORT"
    dotnet stubs/ApiServer/bin/Debug/net10.0/ApiServer.dll > "/tmp/pcp-api-$PORT.log" 2>&1 &
    API_PID=$!
    trap 'kill $API_PID 2>/dev/null || true' EXIT
    for _ in $(seq 60); do
        curl -s -o /dev/null -X POST "$PCP_API_SERVER/oauth" && return 0
        sleep 0.5
    done
    echo "API stand-in did not start; see /tmp/pcp-api-$PORT.log" >&2; return 1
}

# The program and its tests run as its users run it: under pt-BR (day-first dates, R$).
gui() { if [ -n "${DISPLAY:-}" ]; then LANG=pt_BR.UTF-8 "$@"; else LANG=pt_BR.UTF-8 xvfb-run -a -s "-screen 0 1600x1000x24" "$@"; fi; }

dotnet build IxdaZo.sln -nologo -v q -clp:ErrorsOnly
case "${1:-}" in
    test)  database "${DB}_test" fresh; api "${DB}_test"
           set +e; gui dotnet test IxdaZo.sln --no-build -nologo ${PCP_TEST_ARGS:-} | tee "/tmp/pcp-test-$PORT.log"; rc=${PIPESTATUS[0]}
           # Mono's X client now and then dies of an Xlib queue error ("[xcb] Unknown sequence number"),
           # taking the test host with it: such a run, and only such a run, is made once more.
           if [ "$rc" != 0 ] && grep -q "Test host process crashed" "/tmp/pcp-test-$PORT.log"; then
               gui dotnet test IxdaZo.sln --no-build -nologo ${PCP_TEST_ARGS:-} | tee "/tmp/pcp-test-$PORT.log"; rc=${PIPESTATUS[0]}
           fi
           set -e
           sed -nE 's/.*Failed: +([0-9]+), Passed: +([0-9]+),.*/\2 passed, \1 failed/p' "/tmp/pcp-test-$PORT.log"
           exit "$rc" ;;
    start) database "$DB"; api "$DB"; gui mono IxdaZo/src/bin/Debug/net48/IxdaZo.exe ;;
    *) echo "usage: ./run.sh test|start" >&2; exit 2 ;;
esac
