#!/bin/bash
# Starts what the console needs from stubs/: MariaDB with the mivarix database (created, with
# schema and seed, when new) and the stand-in server; then the console. Builds nothing.
# Usage: stubs/start.sh                 start everything, run the console, stop the server after it
#        stubs/start.sh --server-only   start MariaDB and the server in the background and return
#        stubs/start.sh --stop          stop the server a --server-only run started
set -e
ROOT=$(cd "$(dirname "$0")/.." && pwd)
URL=${MIVARIX_URL:-http://localhost:8088/}
PIDFILE=${TMPDIR:-/tmp}/mivarix-server.pid
LOG=${TMPDIR:-/tmp}/mivarix-server.log
if [ "$(id -u)" = 0 ]; then AS_ROOT=; else AS_ROOT=sudo; fi

stop_server() {
  if [ -f "$PIDFILE" ]; then kill "$(cat "$PIDFILE")" 2>/dev/null || true; rm -f "$PIDFILE"; fi
}
answers() { [ "$(curl -s -o /dev/null -w '%{http_code}' "${URL}updates/" 2>/dev/null)" != 000 ]; }

if [ "$1" = --stop ]; then stop_server; exit 0; fi

# MariaDB
if ! mysqladmin ping --silent >/dev/null 2>&1; then
  $AS_ROOT service mariadb start >/dev/null 2>&1 || ($AS_ROOT mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 30); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
if [ -z "$($AS_ROOT mysql -N -e "SHOW DATABASES LIKE 'mivarix'")" ]; then
  echo "Creating database mivarix"
  $AS_ROOT mysql -e "CREATE DATABASE mivarix CHARACTER SET utf8mb4;
    CREATE USER IF NOT EXISTS 'mivarix'@'localhost' IDENTIFIED BY 'mivarix';
    GRANT ALL ON mivarix.* TO 'mivarix'@'localhost';"
  $AS_ROOT mysql mivarix < "$ROOT/src/Database/server.sql"
  $AS_ROOT mysql mivarix < "$ROOT/stubs/server/seed.sql"
fi

# The stand-in server (left alone if one already answers)
STARTED=
if ! answers; then
  mono "$ROOT/stubs/server/bin/Debug/net48/server.exe" --url "$URL" >"$LOG" 2>&1 &
  echo $! >"$PIDFILE"
  STARTED=1
  for i in $(seq 30); do answers && break; sleep 1; done
  answers || { echo "The server did not start, see $LOG"; stop_server; exit 1; }
fi
[ "$1" = --server-only ] && exit 0

# The console. The update's restart step moves the new build to the folder in Temp (as on
# Windows) and starts it there: it finds its libraries here (MONO_PATH) and its Mono settings
# beside it, and this script waits for it too before it stops the server.
[ -n "$STARTED" ] && trap stop_server EXIT
cd "$ROOT/src/bin/Debug/net48"
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit Temp=${Temp:-${TMPDIR:-/tmp}} MONO_PATH=$PWD
cp mivaRix.exe.config "$Temp/"
if [ -z "$DISPLAY" ]; then XVFB="xvfb-run -a"; else XVFB=; fi
$XVFB bash -c 'mono mivaRix.exe; while pgrep -f "$Temp/mivaRix.exe" >/dev/null; do sleep 2; done'
