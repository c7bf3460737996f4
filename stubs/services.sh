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
# The serial line: the program's end (SerialPort in App.config) and the instrument stand-in's end.
SERIAL_PORT=${SERIAL_PORT:-/dev/ttyUSB9}
INSTRUMENT_TTY="$run/instrument-tty"
# A line CMD:STATUS written here makes the instrument stand-in answer STATUS once to CMD.
export INSTRUMENT_CONTROL="$run/instrument-fail"

# Two facts of Mono on this machine, outside the program. SerialPort.Open calls set_signal, which
# fails with ENOTTY on a pty: the copy of Mono's config maps it to libc's isatty. Encoding.Default
# follows the locale's charset: under a Latin-1 locale it is Windows-1252, as on Windows, so the
# program's Chr/Asc byte round trip holds.
if [ ! -s "$run/mono.config" ]; then
    sed 's#\(<dllmap dll="MonoPosixHelper" target="[^"]*" os="!windows" */>\)#<dllmap dll="MonoPosixHelper" os="!windows"><dllentry dll="libc.so.6" name="set_signal" target="isatty"/></dllmap>\1#' \
        /etc/mono/config >"$run/mono.config"
fi
export MONO_CONFIG="$run/mono.config"
if [ ! -d "$run/locale/en_US.ISO-8859-1" ]; then
    mkdir -p "$run/locale"
    localedef -i en_US -f ISO-8859-1 "$run/locale/en_US.ISO-8859-1" 2>/dev/null || true
fi
export LOCPATH="$run/locale" LANG=en_US.ISO-8859-1
unset LC_ALL

build_program() {
    for p in src/TensoTester.vbproj stubs/SqlServer/SqlServer.vbproj stubs/Instrument/Instrument.vbproj; do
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

start_serial_line() {
    if [ ! -e "$SERIAL_PORT" ] || ! pgrep -f "socat.*$INSTRUMENT_TTY" >/dev/null; then
        rm -f "$SERIAL_PORT" "$INSTRUMENT_TTY"
        nohup socat "pty,raw,echo=0,link=$SERIAL_PORT" "pty,raw,echo=0,link=$INSTRUMENT_TTY" >"$run/socat.log" 2>&1 &
        for i in $(seq 1 50); do [ -e "$SERIAL_PORT" ] && [ -e "$INSTRUMENT_TTY" ] && break; sleep 0.1; done
    fi
}

start_instrument() {
    pgrep -f "Instrument.exe --tty $INSTRUMENT_TTY" >/dev/null && return 0
    nohup mono "$root/stubs/Instrument/bin/Debug/net48/Instrument.exe" --tty "$INSTRUMENT_TTY" \
        --config "$root/src/App.config" --control "$INSTRUMENT_CONTROL" "$@" >"$run/instrument.log" 2>&1 &
    for i in $(seq 1 50); do grep -q "stand-in on" "$run/instrument.log" 2>/dev/null && return 0; sleep 0.1; done
    cat "$run/instrument.log"; return 1
}

# The printer: a CUPS server with the cups-pdf queue "PDF" as default printer (Mono prints,
# preview included, only to an installed printer). Printed pages land as PDF files in ~/PDF.
start_printer() {
    pgrep -x cupsd >/dev/null || cupsd
    for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
    lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
    lpadmin -d PDF
}

services_up() {
    start_sql_server
    start_serial_line
    start_instrument
    start_printer
}
