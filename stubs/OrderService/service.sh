#!/usr/bin/env bash
# Starts (in the background) or stops the order service stand-in on 127.0.0.1:8765, serving this
# folder. Build it first (dotnet build OrderService.vbproj, or the solution).
set -u
cd "$(dirname "$0")"
PORT=8765
PIDFILE="${TMPDIR:-/tmp}/orderservice-$PORT.pid"
LOG="${TMPDIR:-/tmp}/orderservice-$PORT.log"
running() { [ -f "$PIDFILE" ] && kill -0 "$(cat "$PIDFILE")" 2>/dev/null; }
answers() {
  (exec 3<>"/dev/tcp/127.0.0.1/$PORT" && printf 'GET /WSvcApp.asmx HTTP/1.0\r\n\r\n' >&3 && head -1 <&3) 2>/dev/null | grep -q " 200 "
}
case "${1:-}" in
start)
  [ -f bin/OrderService.dll ] || { echo "bin/OrderService.dll missing: build first" >&2; exit 1; }
  running && exit 0
  nohup mono bin/OrderService.dll 127.0.0.1 $PORT "$PWD" </dev/null >"$LOG" 2>&1 &
  echo $! >"$PIDFILE"
  # The first request also loads the service, so the callers' first call is quick.
  for _ in $(seq 60); do
    answers && exit 0
    running || break
    sleep 1
  done
  echo "order service did not answer, see $LOG" >&2
  exit 1 ;;
stop)
  if running; then
    kill "$(cat "$PIDFILE")"
    for _ in $(seq 50); do running || break; sleep 0.2; done
  fi
  rm -f "$PIDFILE" ;;
*)
  echo "usage: $0 start|stop" >&2
  exit 2 ;;
esac
