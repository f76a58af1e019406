#!/bin/bash
# Stops the UpdateServer started by start.sh.
pid="$(cd "$(dirname "$0")/../.." && pwd)/.run/updateserver.pid"
[ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null; rm -f "$pid"
