#!/bin/bash
# Update site of 008_BraveVia (stand-in, UpdateServer.vb): 127.0.0.1:8008, serving stubs/UpdateServer/site.
# Builds it if needed. Idempotent.
here="$(cd "$(dirname "$0")" && pwd)"; run="$here/../../.run"; mkdir -p "$run"
exe="$here/bin/Release/UpdateServer.exe"
up() { (exec 3<>/dev/tcp/127.0.0.1/8008) 2>/dev/null; }
up && exit 0
[ -f "$exe" ] || dotnet build "$here/UpdateServer.vbproj" -c Release -nologo -v q >/dev/null
nohup mono "$exe" 8008 "$here/site" >"$run/updateserver.log" 2>&1 &
echo $! >"$run/updateserver.pid"
for i in $(seq 50); do up && exit 0; sleep 0.2; done
echo "UpdateServer did not start (see .run/updateserver.log)"; exit 1
