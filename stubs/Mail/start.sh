#!/bin/bash
# Mail servers for the runs and tests of 003_Messages, on 127.0.0.1 only, plain-text login
# without TLS: Debian's Dovecot (IMAP 1143, POP3 1110) with its own configuration (the system's
# /etc/dovecot is not read), and SMTP 2525 (smtp.py, Debian's python3-aiosmtpd) delivering into
# the Dovecot Maildirs. Everything lives under .run/mail: dovecot.conf, passwd, logs, and the
# mailboxes mail/<domain>/<user>/Maildir (folders Sent, Trash and Drafts made at the first login).
# Users: test1@exemple.local and test2@exemple.local, password motdepasse (the bare name
# "test1" logs in too). To add one, add "name@exemple.local:password" to USERS below and run
# this script again: it rewrites .run/mail/passwd, which both servers reread at each login.
# Runs as root; the mailboxes belong to the system user "mail". Idempotent: returns at once
# when the three ports answer.
set -u
USERS="test1@exemple.local:motdepasse test2@exemple.local:motdepasse"
here=$(cd "$(dirname "$0")" && pwd)
run=$(cd "$here/../.." && pwd)/.run/mail
up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
mkdir -p "$run/mail"
for u in $USERS; do echo "${u%%:*}:{PLAIN}${u#*:}"; done > "$run/passwd.new" && mv "$run/passwd.new" "$run/passwd"
up 1143 && up 1110 && up 2525 && exit 0
chown mail:mail "$run/mail"
if ! up 1143; then
  cat > "$run/dovecot.conf" <<CONF
# Written by stubs/Mail/start.sh (rewritten at each start).
base_dir = $run/base
state_dir = $run/state
log_path = $run/dovecot.log
protocols = imap pop3
listen = 127.0.0.1
ssl = no
disable_plaintext_auth = no
auth_mechanisms = plain login
auth_default_realm = exemple.local
first_valid_uid = $(id -u mail)
mail_location = maildir:~/Maildir:LAYOUT=fs
namespace inbox {
  inbox = yes
  separator = /
  mailbox Sent {
    special_use = \Sent
    auto = subscribe
  }
  mailbox Trash {
    special_use = \Trash
    auto = subscribe
  }
  mailbox Drafts {
    special_use = \Drafts
    auto = subscribe
  }
}
passdb {
  driver = passwd-file
  args = scheme=PLAIN username_format=%Lu $run/passwd
}
userdb {
  driver = static
  args = uid=mail gid=mail home=$run/mail/%Ld/%Ln
}
service imap-login {
  inet_listener imap {
    port = 1143
  }
  inet_listener imaps {
    port = 0
  }
}
service pop3-login {
  inet_listener pop3 {
    port = 1110
  }
  inet_listener pop3s {
    port = 0
  }
}
CONF
  dovecot -c "$run/dovecot.conf" || exit 1
fi
if ! up 2525; then
  nohup setpriv --reuid=mail --regid=mail --clear-groups /usr/bin/python3 "$here/smtp.py" 2525 \
    "$run/mail" "$run/passwd" >"$run/smtp.log" 2>&1 &
  echo $! > "$run/smtp.pid"
fi
for i in $(seq 50); do up 1143 && up 1110 && up 2525 && exit 0; sleep 0.2; done
echo "Mail servers did not start (see .run/mail/dovecot.log and smtp.log)"; exit 1
