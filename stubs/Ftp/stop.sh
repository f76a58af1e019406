#!/bin/bash
# Stops the FTP server started by start.sh.
pid="$(cd "$(dirname "$0")/../.." && pwd)/.run/ftp.pid"
[ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null; rm -f "$pid"
