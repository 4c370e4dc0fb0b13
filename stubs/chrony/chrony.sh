#!/usr/bin/env bash
# Starts or stops chronyd with chrony.conf; -x: it never sets this machine's clock.
set -u
DIR=/tmp/selrolor-chrony
case "${1:-}" in
start)
  [ -f "$DIR/chronyd.pid" ] && kill -0 "$(cat "$DIR/chronyd.pid")" 2>/dev/null && exit 0
  mkdir -p -m 0750 "$DIR"
  chown _chrony: "$DIR" 2>/dev/null
  chronyd -x -f "$(cd "$(dirname "$0")" && pwd)/chrony.conf" ;;
stop)
  [ -f "$DIR/chronyd.pid" ] && kill "$(cat "$DIR/chronyd.pid")" ;;
*)
  echo "usage: $0 start|stop" >&2
  exit 2 ;;
esac
