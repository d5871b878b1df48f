#!/usr/bin/env bash
# Builds the site and serves it: nginx on 127.0.0.1:$PORT (8080 unless set) in front of
# fastcgi-mono-server4 on 127.0.0.1:$FCGI_PORT (PORT + 1 unless set). Both stop when this ends.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-$((PORT + 1))}
dotnet build "$here/src/App.vbproj" -nologo -v:q
run=$(mktemp -d)
chmod 755 "$run"
sed -e "s|@PORT@|$PORT|g; s|@FCGI_PORT@|$FCGI_PORT|g; s|@ROOT@|$here/src|g; s|@RUN@|$run|g" "$here/nginx.conf" > "$run/nginx.conf"
fastcgi-mono-server4 /applications=/:"$here/src" /socket=tcp:127.0.0.1:"$FCGI_PORT" &
fcgi=$!
nginx -e stderr -c "$run/nginx.conf" &
web=$!
trap 'kill $fcgi $web 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
echo "Sign in at http://127.0.0.1:$PORT/Login.aspx"
wait -n
