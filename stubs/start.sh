#!/bin/bash
# Starts the stand-ins on 127.0.0.1 in the background (--fresh: a new database), or stops them (--stop).
cd "$(dirname "$0")"
run=/tmp/teltavik-stubs; mkdir -p $run
stop() { for f in $run/*.pid; do [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null; rm -f "$f"; done; }
[ "${1:-}" = "--stop" ] && { stop; exit 0; }
stop
echo "stand-ins: none yet"
