#!/bin/bash
# Starts the Nova.Web example in xsp4 on 127.0.0.1 (port ${PORT:-8080}): builds 015, copies its
# output into bin/, makes App_Data/NovaWeb.db from App_Data/NovaWeb.sql when it is missing, and
# writes the event log of the exception module under App_Data/eventlog.
# `start.sh fastcgi` serves it instead with Mono's FastCGI server (mono-fastcgi-server4, on
# 127.0.0.1:${FCGI_PORT:-9000}) behind lighttpd: Debian's xsp4 4.2 stops on Mono 6.8 (README).
set -e
here="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$here/../src/NovaWeb.vbproj" -v q -clp:ErrorsOnly
mkdir -p "$here/bin" && cp -r "$here/../src/bin/Debug/." "$here/bin/"
[ -f "$here/App_Data/NovaWeb.db" ] || sqlite3 "$here/App_Data/NovaWeb.db" < "$here/App_Data/NovaWeb.sql"
export MONO_EVENTLOG_TYPE="local:$here/App_Data/eventlog"
if [ "$1" != fastcgi ]; then
  exec xsp4 --address 127.0.0.1 --port "${PORT:-8080}" --root "$here" --nonstop
fi
conf="$(mktemp)"
cat > "$conf" <<EOF
server.document-root = "$here"
server.bind = "127.0.0.1"
server.port = ${PORT:-8080}
server.modules = ("mod_fastcgi")
fastcgi.server = ( "/" => (( "host" => "127.0.0.1", "port" => ${FCGI_PORT:-9000}, "check-local" => "disable", "fix-root-scriptname" => "enable" )) )
EOF
fastcgi-mono-server4 --applications="/:$here" --socket="tcp:127.0.0.1:${FCGI_PORT:-9000}" &
fcgi=$!
trap 'kill $fcgi; rm -f "$conf"' EXIT
lighttpd -D -f "$conf"
