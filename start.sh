#!/usr/bin/env bash
# Serves the Final Settlement page: fastcgi-mono-server4 behind nginx, both on 127.0.0.1, in the
# foreground until Ctrl-C. Builds first when the site has no App.dll, and creates the database
# from src/Schema.sql when it is absent.
# Settings: PORT (nginx, default 8080), FCGI_PORT (default 9000), SITE (default src).
set -eu
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FCGI_PORT=${FCGI_PORT:-9000}
SITE=$(realpath "${SITE:-src}")

if [ ! -f "$SITE/bin/App.dll" ]; then
    dotnet build stubs/SignIn/SignIn.vbproj
    dotnet build src/App.vbproj
fi
mkdir -p "$SITE/App_Data"
[ -f "$SITE/App_Data/CAS.db" ] || sqlite3 "$SITE/App_Data/CAS.db" < src/Schema.sql

run=$(mktemp -d)
# nginx's workers (nobody, when started as root) keep large request bodies in its temporary folders.
chmod 755 "$run"
sed -e "s|@PORT@|$PORT|; s|@FCGI_PORT@|$FCGI_PORT|; s|@SITE@|$SITE|" nginx.conf > "$run/nginx.conf"
fastcgi-mono-server4 /applications=/:"$SITE" /socket=tcp:127.0.0.1:"$FCGI_PORT" &
mono_pid=$!
nginx -p "$run" -c nginx.conf -g 'daemon off;' &
nginx_pid=$!
trap 'kill $mono_pid $nginx_pid 2>/dev/null; wait; rm -rf "$run"' EXIT
trap 'exit 0' INT TERM
echo "Final Settlement: http://127.0.0.1:$PORT/Insurance/FinalSettlement.aspx?Module=INS&nSubmenuId=FS"
wait -n
