#!/bin/bash
# Starts the SQL Server stand-in (TDS on 127.0.0.1, catalogs in SQLite files) in the background
# and applies each sql/<Catalog>.sql to its catalog when that catalog is not there yet.
#   start.sh [datadir] [port]   default: a fresh .run/sqldata under the repo, port 1433
set -u
here=$(cd "$(dirname "$0")" && pwd)
root=$(cd "$here/../.." && pwd)
port=${2:-1433}
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if answers; then echo "SqlServer stand-in already answers on port $port"; exit 0; fi
mkdir -p "$root/.run"
if [ $# -ge 1 ] && [ -n "$1" ]; then data=$1; else data=$root/.run/sqldata; rm -rf "$data"; fi
mkdir -p "$data"
dll=$here/bin/Release/SqlServer.dll
if [ ! -f "$dll" ] || [ -n "$(find "$here" -maxdepth 1 -name '*.vb*' -newer "$dll")" ]; then
  dotnet build "$here/SqlServer.vbproj" -c Release -nologo -v q -clp:ErrorsOnly >&2 || exit 1
fi
for f in "$root"/sql/*.sql; do
  [ -f "$f" ] || continue
  cat=$(basename "$f" .sql)
  [ -f "$data/$cat.db" ] || dotnet "$dll" apply "$data" "$cat" "$f" || exit 1
done
nohup dotnet "$dll" --port "$port" --data "$data" > "$root/.run/sqlserver.log" 2>&1 &
echo $! > "$root/.run/sqlserver.pid"
for i in $(seq 1 100); do
  if answers; then echo "SqlServer stand-in on 127.0.0.1:$port, data in $data"; exit 0; fi
  sleep 0.3
done
echo "SqlServer stand-in did not answer on port $port (see .run/sqlserver.log)" >&2
exit 1
