#!/bin/bash
# Stops the stand-ins that stubs/start.sh started (by the pids it wrote).
run="${STUBS_RUN:-/tmp/recorder-stubs}"
for name in recorder ftp; do
    if [ -f "$run/$name.pid" ]; then
        kill "$(cat "$run/$name.pid")" 2>/dev/null
        rm -f "$run/$name.pid"
    fi
done
