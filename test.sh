#!/usr/bin/env bash
# Builds the solution and runs every test project under Mono and Xvfb against a freshly loaded
# database; the last line says "N passed, N failed".
set -uo pipefail
source "$(dirname "$0")/scripts/common.sh"

need_packages || exit 1
start_db || exit 1
start_mail || exit 1
start_pop || exit 1
start_printer || exit 1
# Each run reads only the mail it sends.
find "$MAIL_DIR" -mindepth 1 -delete && mkdir -p "$MAIL_DIR/new" "$MAIL_DIR/cur" "$MAIL_DIR/tmp" && chmod 0777 "$MAIL_DIR"/*
load_db || exit 1
build || exit 1
stop_served
# The main form's sales timers (parametros.xml: UrlSales) reach their stand-in, as under start.sh,
# so that the screens' tests meet no connection error box from them; it keeps nothing on disk.
serve 18433 SalesApi.exe 18433
start_display || exit 1
# Mono's file dialogs open in the folder a dialog last used, else in the user's Desktop, and stop
# on a message box when neither exists (the NF-e tests leave the Windows path c:\Belvebex\NFe\ there).
mkdir -p "$HOME/Desktop"

RUNNER=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
passed=0 failed=0 skipped=0
while IFS= read -r dll; do
    dir=$(dirname "$dll")
    lay_settings "$dir"
    log=$(mktemp)
    for attempt in 1 2; do
        (cd "$dir" && with_display timeout 900 mono "$RUNNER" "$(basename "$dll")" -noshadow -parallel none -verbose) 2>&1 | tee "$log"
        # Mono may abort the runner in the middle of the tests (a native crash in libgdiplus, not
        # a test's failure): such a run is made once more.
        grep -qE "Total: [0-9]+|^  Finished: " "$log" && break
    done
    line=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+" "$log" | tail -1)
    if [ -z "$line" ] && grep -q "^  Finished: " "$log"; then
        # Mono may end the runner while it unloads the tests' domain (a window's finalizer meets
        # the closed X connection) before the summary: count the tests' own lines.
        fails=$(grep -c "\[FAIL\]$" "$log")
        passed=$((passed + $(grep -c "\[FINISHED\]" "$log") - fails))
        failed=$((failed + fails))
    elif [ -z "$line" ]; then
        echo "$(basename "$dll"): the runner gave no summary" >&2
        failed=$((failed + 1))
    else
        read -r total errors fails skips < <(echo "$line" | sed -E 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/')
        passed=$((passed + total - fails - skips))
        failed=$((failed + fails + errors))
        skipped=$((skipped + skips))
    fi
    rm -f "$log"
done < <(find "$OUT" -name '*.Tests.dll' | sort)
stop_served

if [ "$skipped" -gt 0 ]; then
    echo "$passed passed, $failed failed, $skipped skipped"
else
    echo "$passed passed, $failed failed"
fi
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
