#!/bin/bash
# Serves src/ (build it first) on http://127.0.0.1:PORT/ through mono-fastcgi-server4 behind nginx.
# PORT: first argument, else $PORT, else 8080. Stays in the foreground; stopping it stops both.
ROOT=$(cd "$(dirname "$0")" && pwd)
PORT=${1:-${PORT:-8080}}
RUN=$(mktemp -d /tmp/chartsite.XXXXXX)
chmod 755 "$RUN"
sed -e "s|@PORT@|$PORT|g" -e "s|@ROOT@|$ROOT/src|g" -e "s|@RUN@|$RUN|g" "$ROOT/host/nginx.conf.template" > "$RUN/nginx.conf"
(umask 000; exec fastcgi-mono-server4 /applications=/:"$ROOT/src/" /socket=unix:"$RUN/fastcgi.sock") &
MONO_PID=$!
nginx -c "$RUN/nginx.conf" -g 'daemon off;' &
NGINX_PID=$!
trap 'kill $MONO_PID $NGINX_PID 2>/dev/null; wait; rm -rf "$RUN"' EXIT
trap 'exit 0' INT TERM
echo "Serving http://127.0.0.1:$PORT/MRD/CheckInOutList.aspx"
wait -n
