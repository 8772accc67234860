#!/usr/bin/env bash
# Starts the desktop program eBioServerDesk against the web site's local database: the same
# settings file (EBIOSERVER_SETTINGS), with the database started by start-site.sh when it is not
# running. Builds the program, then runs it on $DISPLAY, or on an Xvfb of its own when no DISPLAY
# is set. Returns when the program ends. Settings (environment): EBIO_RUN_DIR (default .run).
set -euo pipefail
ROOT="$(cd "$(dirname "$0")" && pwd)"
RUN="${EBIO_RUN_DIR:-$ROOT/.run}"
mkdir -p "$RUN"
RUN="$(cd "$RUN" && pwd)"
SETTINGS="$RUN/eBioServer.settings"

if [ ! -f "$SETTINGS" ] || ! mariadb-admin --socket="$RUN/mysql.sock" -u root ping >/dev/null 2>&1; then
    EBIO_RUN_DIR="$RUN" bash "$ROOT/start-site.sh"
fi

PROJECT="$ROOT/eBioServerDesk"
dotnet build "$PROJECT/eBioServerDesk.vbproj" -nologo -v q >"$RUN/desktop-build.log" 2>&1 || { cat "$RUN/desktop-build.log"; exit 1; }

if [ -z "${DISPLAY:-}" ]; then
    n=50
    while [ -e "/tmp/.X11-unix/X$n" ] || [ -e "/tmp/.X$n-lock" ]; do n=$((n + 1)); done
    Xvfb ":$n" -screen 0 1280x800x24 >"$RUN/xvfb.log" 2>&1 &
    XVFB_PID=$!
    trap 'kill $XVFB_PID 2>/dev/null || true' EXIT
    export DISPLAY=":$n"
    for _ in $(seq 50); do [ -e "/tmp/.X11-unix/X$n" ] && break; sleep 0.1; done
    echo "No DISPLAY set: eBioServerDesk runs on Xvfb $DISPLAY"
fi

cd "$PROJECT/bin/Debug/net48"
MONO_IOMAP=all EBIOSERVER_SETTINGS="$SETTINGS" mono eBioServerDesk.exe
