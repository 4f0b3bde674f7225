#!/bin/bash
# Starts the Nova.Web example in xsp4 on 127.0.0.1 (port ${PORT:-8080}): builds 015, copies its
# output into bin/, makes App_Data/NovaWeb.db from App_Data/NovaWeb.sql when it is missing, and
# writes the event log of the exception module under App_Data/eventlog.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$here/../src/NovaWeb.vbproj" -v q -clp:ErrorsOnly
mkdir -p "$here/bin" && cp -r "$here/../src/bin/Debug/." "$here/bin/"
[ -f "$here/App_Data/NovaWeb.db" ] || sqlite3 "$here/App_Data/NovaWeb.db" < "$here/App_Data/NovaWeb.sql"
export MONO_EVENTLOG_TYPE="local:$here/App_Data/eventlog"
exec xsp4 --address 127.0.0.1 --port "${PORT:-8080}" --root "$here" --nonstop
