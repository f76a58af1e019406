#!/bin/bash
# Stops the SQL Server stand-in started by start.sh.
root=$(cd "$(dirname "$0")/../.." && pwd)
pidfile=$root/.run/sqlserver.pid
[ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null
rm -f "$pidfile"
exit 0
