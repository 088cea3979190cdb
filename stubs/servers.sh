#!/bin/sh
# Starts the local servers that stand in for the outside ones: SMTP on 127.0.0.1:587 (mail kept
# as a Maildir), anonymous read-only FTP on 127.0.0.1:2121 serving stubs/ftp, and the SOAP web
# service on 127.0.0.1:8731. "servers.sh stop" stops them.
# State folder (PIDs, logs, Maildir, web service data): $ISCOPE_SERVERS, default /tmp/iscope-servers.
set -e
STUBS=$(cd "$(dirname "$0")" && pwd)
STATE=${ISCOPE_SERVERS:-/tmp/iscope-servers}
# Debian's python, which has aiosmtpd and pyftpdlib.
PY=/usr/bin/python3

listening() {
    $PY -c "import socket,sys; s=socket.socket(); s.settimeout(1); sys.exit(s.connect_ex(('127.0.0.1', $1)))"
}

start() {  # name port command...
    name=$1; port=$2; shift 2
    if listening "$port"; then
        echo "$name: already listening on $port"
        return
    fi
    "$@" >"$STATE/$name.log" 2>&1 &
    echo $! >"$STATE/$name.pid"
    i=0
    until listening "$port"; do
        i=$((i + 1))
        if [ $i -gt 100 ] || ! kill -0 "$(cat "$STATE/$name.pid")" 2>/dev/null; then
            echo "$name: did not start, see $STATE/$name.log" >&2
            exit 1
        fi
        sleep 0.2
    done
    echo "$name: listening on $port (pid $(cat "$STATE/$name.pid"))"
}

if [ "$1" = stop ]; then
    for f in "$STATE"/*.pid; do
        [ -e "$f" ] || continue
        kill "$(cat "$f")" 2>/dev/null || true
        rm -f "$f"
    done
    echo "servers stopped"
    exit 0
fi

mkdir -p "$STATE"

# The empty database the first run downloads.
if [ ! -f "$STUBS/../data/iScope5_Empty.mdb" ] && [ -f "$STUBS/../data/build.sh" ]; then
    sh "$STUBS/../data/build.sh"
fi
if [ -f "$STUBS/../data/iScope5_Empty.mdb" ]; then
    cp "$STUBS/../data/iScope5_Empty.mdb" "$STUBS/ftp/iScope/"
fi

# The web service is built (incrementally) each time it is started.
if ! listening 8731; then
    dotnet build "$STUBS/WebService/WebService.vbproj" >"$STATE/build.log" 2>&1 ||
        { echo "web service build failed, see $STATE/build.log" >&2; exit 1; }
fi
EXE=$(ls "$STUBS"/WebService/bin/*/net48/WebService.exe | head -n 1)

start smtp 587 $PY -m aiosmtpd -n -l 127.0.0.1:587 -c aiosmtpd.handlers.Mailbox "$STATE/maildir"
start ftp 2121 $PY -m pyftpdlib -i 127.0.0.1 -p 2121 -d "$STUBS/ftp"
start webservice 8731 mono "$EXE" 8731 "$STATE/webservice-data"
