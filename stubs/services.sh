# Sourced by ./start and .ci/run: the environment the program runs in under Mono, its build, and
# the stand-ins for what this machine does not have (see README.md).
root="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
run="$root/.run"
mkdir -p "$run"
# The code's paths use backslashes (App_LocalResource\Programs.xml and the like).
export MONO_IOMAP=all
# The SQL Server stand-in: port and database file (created from the schema when missing).
SQL_PORT=${SQL_PORT:-1433}
SQL_DB=${SQL_DB:-$run/TensoTester.db}

build_program() {
    for p in src/TensoTester.vbproj stubs/SqlServer/SqlServer.vbproj; do
        dotnet build -nologo -v q "$root/$p" >"$run/build.log" 2>&1 || { cat "$run/build.log"; return 1; }
    done
}

port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

start_sql_server() {
    port_open "$SQL_PORT" && return 0
    nohup mono "$root/stubs/SqlServer/bin/Debug/net48/SqlServer.exe" --port "$SQL_PORT" --db "$SQL_DB" \
        --schema "$root/src/Database/TensoTester.sql" >"$run/sqlserver.log" 2>&1 &
    for i in $(seq 1 100); do port_open "$SQL_PORT" && return 0; sleep 0.1; done
    cat "$run/sqlserver.log"; return 1
}

services_up() {
    start_sql_server
}
