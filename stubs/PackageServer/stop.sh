#!/bin/bash
# Stops the package server started by start.sh (its own pid file only).
pid=$(cat "$(dirname "$0")/../../.run/packageserver.pid" 2>/dev/null) && kill "$pid"
exit 0
