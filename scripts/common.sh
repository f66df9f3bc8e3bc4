# What test.sh and start.sh share: the Debian packages, the MariaDB that stands in for the Oracle
# server (127.0.0.1:1521, database and user "belvebex", sql_mode=ORACLE), the build, and the
# settings files laid under the literal names the programs open. BELVEBEX_OUT and BELVEBEX_DB,
# where set, give a build its own output folder and database.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
OUT=${BELVEBEX_OUT:-$ROOT/out}
DB_NAME=${BELVEBEX_DB:-belvebex}
DB_DIR=${BELVEBEX_DB_DIR:-/tmp/belvebex-db}
DB_PORT=1521
PACKAGES="mono-devel libgdiplus xvfb xauth mariadb-server mariadb-client python3-aiosmtpd dovecot-pop3d cups printer-driver-cups-pdf"
MAIL_DIR=${BELVEBEX_MAIL_DIR:-/tmp/belvebex-mail}
MAIL_PORT=2525
# The web services' stand-ins start.sh leaves running note their process here.
SERVE_DIR=/tmp/belvebex-serve

need_packages() {
    local missing=""
    for p in $PACKAGES; do
        dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
    done
    if [ -n "$missing" ]; then
        echo "Installing:$missing"
        apt-get update -qq >/dev/null
        DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
    fi
}

db() {
    mariadb -h 127.0.0.1 -P "$DB_PORT" -u root "$@"
}

start_db() {
    if mariadb-admin -h 127.0.0.1 -P "$DB_PORT" -u root ping >/dev/null 2>&1; then
        return 0
    fi
    mkdir -p "$DB_DIR"
    if [ ! -d "$DB_DIR/data/mysql" ]; then
        mariadb-install-db --user=mysql --datadir="$DB_DIR/data" --auth-root-authentication-method=normal \
            --skip-test-db >"$DB_DIR/install.log" 2>&1
    fi
    chown -R mysql:mysql "$DB_DIR"
    (setsid mariadbd --no-defaults --user=mysql --datadir="$DB_DIR/data" --socket="$DB_DIR/sock" \
        --pid-file="$DB_DIR/pid" --port="$DB_PORT" --bind-address=127.0.0.1 --lower-case-table-names=1 \
        --sql-mode=ORACLE,NO_BACKSLASH_ESCAPES,EMPTY_STRING_IS_NULL --character-set-server=utf8mb4 \
        --collation-server=utf8mb4_general_ci --skip-log-bin --log-error="$DB_DIR/error.log" \
        </dev/null >/dev/null 2>&1 &)
    for _ in $(seq 1 60); do
        mariadb-admin -h 127.0.0.1 -P "$DB_PORT" -u root ping >/dev/null 2>&1 && return 0
        sleep 1
    done
    echo "MariaDB did not start; see $DB_DIR/error.log" >&2
    return 1
}

# The local SMTP server the programs mail through (127.0.0.1:2525): aiosmtpd keeps each message
# as a file of the Maildir $MAIL_DIR.
start_mail() {
    if (exec 3<>/dev/tcp/127.0.0.1/$MAIL_PORT) 2>/dev/null; then
        return 0
    fi
    mkdir -p "$MAIL_DIR"
    (setsid /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:$MAIL_PORT -c aiosmtpd.handlers.Mailbox "$MAIL_DIR" \
        </dev/null >/dev/null 2>&1 &)
    for _ in $(seq 1 30); do
        (exec 3<>/dev/tcp/127.0.0.1/$MAIL_PORT) 2>/dev/null && return 0
        sleep 0.5
    done
    echo "The mail server did not start" >&2
    return 1
}

# The local POP3 server FormSACEmail fetches from (Debian's dovecot on 127.0.0.1:1110, no TLS):
# its mailbox is the Maildir the local SMTP server delivers into.
POP_DIR=${BELVEBEX_POP_DIR:-/tmp/belvebex-pop}
start_pop() {
    if (exec 3<>/dev/tcp/127.0.0.1/1110) 2>/dev/null; then
        return 0
    fi
    mkdir -p "$POP_DIR/run" "$POP_DIR/state" "$POP_DIR/home" "$MAIL_DIR/new" "$MAIL_DIR/cur" "$MAIL_DIR/tmp"
    chmod 0777 "$POP_DIR/home" "$MAIL_DIR" "$MAIL_DIR/new" "$MAIL_DIR/cur" "$MAIL_DIR/tmp"
    sed -e "s|@POP_DIR@|$POP_DIR|g" -e "s|@MAIL_DIR@|$MAIL_DIR|g" -e "s|@USERS@|$ROOT/stubs/OpenPop/pop3/users|g" \
        "$ROOT/stubs/OpenPop/pop3/dovecot.conf" >"$POP_DIR/dovecot.conf"
    dovecot -c "$POP_DIR/dovecot.conf" || return 1
    for _ in $(seq 1 30); do
        (exec 3<>/dev/tcp/127.0.0.1/1110) 2>/dev/null && return 0
        sleep 0.5
    done
    echo "The POP3 server did not start; see $POP_DIR/dovecot.log" >&2
    return 1
}

# The default printer that page settings and print previews ask for (Mono has none without one):
# Debian's CUPS, started here, with a cups-pdf queue "PDF" (its pages land as PDF files in ~/PDF).
start_printer() {
    if ! lpstat -r 2>/dev/null | grep -q "is running"; then
        cupsd || return 1
        for _ in $(seq 1 30); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
    fi
    lpstat -d 2>/dev/null | grep -q ': PDF$' && return 0
    lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null && lpadmin -d PDF
}

# Loads db/ into a new database; with "if-missing", only where there is none yet.
load_db() {
    if [ "${1:-}" = "if-missing" ] && db -e "use $DB_NAME" 2>/dev/null; then
        return 0
    fi
    db -e "drop database if exists $DB_NAME; create database $DB_NAME;
           create user if not exists belvebex@'%' identified by 'belvebex';
           create user if not exists belvebex@'localhost' identified by 'belvebex';
           grant all on *.* to belvebex@'%'; grant all on *.* to belvebex@'localhost';" || return 1
    # BELVEBEX_PENDING, where set, picks the parts whose pending SQL is loaded (globs on NNN).
    local f sel schemas="" seeds=""
    for sel in ${BELVEBEX_PENDING:-ALL}; do
        [ "$sel" = ALL ] && sel='*'
        schemas="$schemas $(ls "$ROOT"/db/pending/${sel}_*schema*.sql 2>/dev/null)"
        seeds="$seeds $(ls "$ROOT"/db/pending/${sel}_*seed*.sql 2>/dev/null)"
    done
    for f in "$ROOT/db/schema.sql" $schemas "$ROOT/db/seed.sql" $seeds "$ROOT/db/lojaweb.sql"; do
        [ -f "$f" ] || continue
        db "$DB_NAME" <"$f" || { echo "loading $f failed" >&2; return 1; }
    done
}

build() {
    dotnet build "$ROOT/Enterprise.sln" -nologo -v q -clp:ErrorsOnly "$@"
}

# The programs open their settings as Windows paths; under Mono each one is a file whose name is
# the whole path, beside the program.
lay_settings() {
    local dir=${1:-$OUT}
    sed "s|<SID>belvebex</SID>|<SID>$DB_NAME</SID>|" "$ROOT/settings/sessaodba.xml" \
        >"$dir/c:\\belvebex\\erp\\tabelas\\sessaodba.xml"
    # The main program reads <StartupPath>\parametros.xml through DataSet.ReadXml, which opens it as
    # a URI: <StartupPath>/parametros.xml under Mono.
    cp "$ROOT/043_Belvebex/src/parametros.xml" "$dir/parametros.xml"
    # pedidoweb's settings name the ERP's database.
    [ -f "$dir/pedidoweb.exe.config" ] && sed -i "s|(SID=[a-z0-9_]*)|(SID=$DB_NAME)|" "$dir/pedidoweb.exe.config"
    # webservice (042) starts the PDV integrator and reads what it exports; both under Windows paths.
    if [ -f "$dir/webservice.exe" ]; then
        mkdir -p "$dir/C:/DJSYSTEM/MONITOR" "$dir/C:\\DJSYSTEM\\MONITOR\\Exportar\\"
        install -m 755 "$ROOT/stubs/DJIntegracao/DJIntegracao.sh" "$dir/C:/DJSYSTEM/MONITOR/DJIntegracao.exe"
        install -m 755 "$ROOT/stubs/DJIntegracao/DJIntegracao.sh" "$dir/C:\\DJSYSTEM\\MONITOR\\DJIntegracao.exe"
    fi
    # The lot scanning of 022/047 plays its error sound from a Windows path.
    [ -f "$dir/Erro.wav" ] && cp "$dir/Erro.wav" "$dir/C:\\Belvebex\\Erp\\Dotnet\\Erro.wav"
    # Product registration (049) starts the launcher C:\belvebex\erp\dotnet\ExecutaPrograma.exe: Mono
    # looks for it at /belvebex/erp/dotnet, then loads that name from the current folder.
    if [ -f "$dir/DorriRia.exe" ]; then
        mkdir -p /belvebex/erp/dotnet && install -m 755 "$OUT/ExecutaPrograma.exe" /belvebex/erp/dotnet/ExecutaPrograma.exe
        cp "$OUT/ExecutaPrograma.exe" "$dir/C:\\belvebex\\erp\\dotnet\\ExecutaPrograma.exe"
    fi
    # The update robot (016) reads <StartupPath>\ip.xml and lists its download folders beside its own.
    if [ -f "$dir/RoboBelvebex.exe" ]; then
        cp "$dir/ip.xml" "$(dirname "$dir")/$(basename "$dir")\\ip.xml"
        mkdir -p "$(dirname "$dir")/$(basename "$dir")\\" "$(dirname "$dir")/$(basename "$dir")\\\\baixados\\" "$dir/c:\\belvebex\\erp\\"
    fi
    # SHotel reads its own session file (session NORVOBEX).
    sed "s|<SID>belvebex</SID>|<SID>$DB_NAME</SID>|" "$ROOT/040_SHotel/src/sessaodba.xml" \
        >"$dir/c:\\solrotec\\hotel\\sessaodba.xml"
}

# Starts one Xvfb for this shell when there is no display (on the first free display number), so
# that every program and test of the run shares it; it ends with the shell.
start_display() {
    [ -n "${DISPLAY:-}" ] && return 0
    local n=99
    while [ -e "/tmp/.X$n-lock" ] || [ -e "/tmp/.X11-unix/X$n" ]; do n=$((n + 1)); done
    Xvfb ":$n" -screen 0 1920x1200x24 -nolisten tcp >/dev/null 2>&1 &
    XVFB_PID=$!
    trap 'kill $XVFB_PID 2>/dev/null' EXIT
    for _ in $(seq 1 50); do
        [ -e "/tmp/.X11-unix/X$n" ] && { sleep 1; export DISPLAY=":$n"; return 0; }
        sleep 0.2
    done
    echo "Xvfb did not start" >&2
    return 1
}

# Runs a command under Xvfb when there is no display.
with_display() {
    if [ -n "${DISPLAY:-}" ]; then
        "$@"
    else
        xvfb-run -a -s "-screen 0 1920x1200x24" "$@"
    fi
}

# The web services some programs call stand in on this machine, at the addresses their settings name.
serve() {
    local port=$1
    shift
    (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && return 0
    mkdir -p "$SERVE_DIR"
    (cd "$OUT" && setsid sh -c 'echo $$ >"$0"; exec mono "$@"' "$SERVE_DIR/$port.pid" "$@" </dev/null >/dev/null 2>&1 &)
    sleep 2
}

# Stops the stand-ins serve started (those start.sh left running: the tests open their own servers
# on those ports; test.sh's own at its end).
stop_served() {
    local f
    for f in "$SERVE_DIR"/*.pid; do
        [ -f "$f" ] || continue
        kill "$(cat "$f")" 2>/dev/null
        rm -f "$f"
    done
    sleep 1
}
