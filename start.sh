#!/usr/bin/env bash
# Starts one program of the project: ./start.sh PROGRAM [args]. The names are listed in the
# README (ImportaXmlNFe, ...). Builds when needed, starts the database when none runs, lays the
# settings files beside the program and runs it under Mono (Xvfb when there is no display).
set -uo pipefail
source "$(dirname "$0")/scripts/common.sh"

if [ $# -lt 1 ]; then
    echo "usage: ./start.sh PROGRAM [args]" >&2
    exit 2
fi
program=$1
shift

need_packages || exit 1
start_db || exit 1
start_mail || exit 1
start_pop || exit 1
start_printer || exit 1
load_db if-missing || exit 1

# A program built into its own folder out/NNN (the Visual Basic editions of Belvebex) is named
# with that number after its name: Belvebex046 is out/046/Belvebex.exe.
locate() {
    if [[ "$program" =~ ^(.+)([0-9]{3})$ ]] && [ -f "$OUT/${BASH_REMATCH[2]}/${BASH_REMATCH[1]}.exe" ]; then
        echo "$OUT/${BASH_REMATCH[2]}/${BASH_REMATCH[1]}.exe"
    elif [ -f "$OUT/$program.exe" ]; then
        echo "$OUT/$program.exe"
    fi
}
exe=$(locate)
if [ -z "$exe" ]; then
    build || exit 1
    exe=$(locate)
fi
if [ -z "$exe" ]; then
    echo "no program named $program (see the README)" >&2
    exit 2
fi
dir=$(dirname "$exe")
lay_settings "$dir"
serve_focus() { serve 18431 FocusNFe.exe http://127.0.0.1:18431/v2/; }
serve_gnre() { serve 18432 Gnre.exe http://127.0.0.1:18432/gnre/; certmgr -add -c My "$OUT/certificado.cer" >/dev/null 2>&1; }
case "$program" in
    DownloadXml) serve_focus ;;
    GeraGnre) serve_gnre ;;
    # The main program's editions start DownloadXml (9020) and GeraGnre (9030) as type 4 programs.
    Belvebex*) serve_focus; serve_gnre ;;&
    # The main form's sales timers (parametros.xml: UrlSales, UrlBling, ...).
    Belvebex) serve 18433 SalesApi.exe 18433 /tmp/belvebex-sales ;;
esac
# The programs read and write numbers and dates the Brazilian way.
export LANG=pt_BR.UTF-8
cd "$dir" && with_display mono "$(basename "$exe")" "$@"
