#!/bin/bash
# FTP server for runs and tests (Debian python3-pyftpdlib): 127.0.0.1:2121, user ftpuser / ftppass,
# root folder .run/ftp (with the default upload folder www/2015/IndexBTP of 004). Idempotent.
root="$(cd "$(dirname "$0")/../.." && pwd)/.run/ftp"
mkdir -p "$root/www/2015/IndexBTP"
up() { (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null; }
up && exit 0
nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -u ftpuser -P ftppass -d "$root" -w \
  >"$root/../ftp.log" 2>&1 &
echo $! >"$root/../ftp.pid"
for i in $(seq 50); do up && exit 0; sleep 0.2; done
echo "FTP server did not start (see .run/ftp.log)"; exit 1
