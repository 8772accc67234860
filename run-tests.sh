#!/usr/bin/env bash
# Builds everything and runs all tests. The tests start a web site of their own (start-site.sh)
# and open the desktop program's windows, so an X display is needed: an Xvfb of its own is
# started when DISPLAY is not set.
set -euo pipefail
cd "$(dirname "$0")"
if [ -z "${DISPLAY:-}" ]; then
    n=90
    while [ -e "/tmp/.X11-unix/X$n" ] || [ -e "/tmp/.X$n-lock" ]; do n=$((n + 1)); done
    Xvfb ":$n" -screen 0 1280x800x24 >/dev/null 2>&1 &
    XVFB_PID=$!
    trap 'kill $XVFB_PID 2>/dev/null || true' EXIT
    export DISPLAY=":$n"
    for _ in $(seq 50); do [ -e "/tmp/.X11-unix/X$n" ] && break; sleep 0.1; done
    sleep 1
fi
MONO_IOMAP=all dotnet test eBioServer.slnx
