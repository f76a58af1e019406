#!/bin/bash
# Stops the slapd stand-in started by start.sh (its own pid file only).
pid=$(cat "$(dirname "$0")/../../.run/ldap/slapd.pid" 2>/dev/null) && kill "$pid"
exit 0
