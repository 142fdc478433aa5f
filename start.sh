#!/usr/bin/env bash
# Usage: ./start.sh entry|manager — sets everything up, then serves that site until stopped (Ctrl+C).
. "$(dirname "$0")/setup.sh"
case "$1" in
  entry) url=http://127.0.0.1:8081/Entry.aspx ;;
  manager) url=http://127.0.0.1:8082/Login.aspx ;;
  *) echo "usage: $0 entry|manager" >&2; exit 2 ;;
esac
trap 'stop_site $1' EXIT
setup reuse && start_site "$1" || exit 1
echo "Serving $url (Ctrl+C stops it)"
wait
