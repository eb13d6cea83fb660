#!/bin/bash
# Starts the stand-ins for the recorder on 127.0.0.1 (skipping any that already listens):
#  - its FTP server: Debian's python3-pyftpdlib on port 21, user "user", password "pass",
#    serving a runtime copy of stubs/ftp/;
#  - its Modbus TCP side: stubs/recorder (Recorder.exe under mono) on port 502.
# Runtime folder: $STUBS_RUN (default /tmp/recorder-stubs) holds ftp/ (the served folder),
# current.dps (the recorder's current parameter file), and the logs and pids. Stop: stubs/stop.sh.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
run="${STUBS_RUN:-/tmp/recorder-stubs}"
mkdir -p "$run"

listens() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

if ! listens 21; then
    rm -rf "$run/ftp"
    cp -r "$here/ftp" "$run/ftp"
    find "$run/ftp" -name .gitkeep -delete
    setsid nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -w -d "$run/ftp" -u user -P pass \
        >"$run/ftp.log" 2>&1 </dev/null &
    echo $! >"$run/ftp.pid"
fi

if ! listens 502; then
    exe="$here/recorder/bin/Debug/net48/Recorder.exe"
    if [ ! -f "$exe" ] || [ -n "$(find "$here/recorder" -maxdepth 1 -newer "$exe" -name 'Recorder.*')" ]; then
        dotnet build "$here/recorder/Recorder.vbproj" -nologo -v q >"$run/build.log" 2>&1 || { cat "$run/build.log"; exit 1; }
    fi
    setsid nohup mono "$exe" "$run/ftp" "$here/recorder/modprm.dps" 502 \
        >"$run/recorder.log" 2>&1 </dev/null &
    echo $! >"$run/recorder.pid"
fi

for port in 21 502; do
    for i in $(seq 1 60); do
        listens $port && break
        [ $i = 60 ] && { echo "stubs: nothing listens on 127.0.0.1:$port (see $run/*.log)" >&2; exit 1; }
        sleep 0.5
    done
done
echo "stubs: ftp 127.0.0.1:21 and recorder 127.0.0.1:502 up (runtime folder $run)"
