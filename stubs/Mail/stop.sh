#!/bin/bash
# Stops the mail servers started by start.sh (its own Dovecot configuration and pid file only).
run="$(cd "$(dirname "$0")/../.." && pwd)/.run/mail"
[ -f "$run/dovecot.conf" ] && dovecot -c "$run/dovecot.conf" stop 2>/dev/null
pid=$(cat "$run/smtp.pid" 2>/dev/null) && kill "$pid" 2>/dev/null; rm -f "$run/smtp.pid"
exit 0
