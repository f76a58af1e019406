#!/bin/bash
# Stand-in for the vendor's download site of 005_InstallationSQLServer2014: python3's http.server
# on 127.0.0.1:8005 serving the stand-in SQL Server package built by stubs/Setup (bin/Release).
# Idempotent: returns at once when it answers.
set -u
cd "$(dirname "$0")/../.."
url=http://127.0.0.1:8005/SQLEXPRADV_x64_FRA.exe
answers() { python3 -c "import urllib.request,sys; urllib.request.urlopen(sys.argv[1], timeout=2)" "$url" 2>/dev/null; }
answers && exit 0
dir=stubs/Setup/bin/Release
[ -f "$dir/SQLEXPRADV_x86_FRA.exe" ] || dotnet build stubs/Setup/Setup.vbproj -c Release -nologo -v q >/dev/null || exit 1
mkdir -p .run
nohup python3 -m http.server 8005 --bind 127.0.0.1 --directory "$dir" >.run/packageserver.log 2>&1 &
echo $! >.run/packageserver.pid
for i in $(seq 50); do answers && exit 0; sleep 0.2; done
exit 1
