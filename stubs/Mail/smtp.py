"""SMTP server of the mail stand-in (started by start.sh; Debian's python3-aiosmtpd).
Accepts every recipient and stores each message in a Maildir that Dovecot serves over IMAP and POP3:
recipients of a local domain (exemple.local and those of the passwd file) in
<mail folder>/<domain>/<user>/Maildir; the others in <mail folder>/relayed/Maildir, sent no further.
AUTH PLAIN and LOGIN are offered without TLS, checked against Dovecot's passwd file, not required.
Usage: smtp.py <port> <mail folder> <passwd file>"""
import asyncio
import mailbox
import os
import sys

from aiosmtpd.smtp import SMTP, AuthResult, LoginPassword

port, root, passwd = int(sys.argv[1]), sys.argv[2], sys.argv[3]
DOMAIN = 'exemple.local'


def users():
    """The passwd file's users (lower case) and their passwords."""
    with open(passwd) as f:
        fields = [line.rstrip('\n').split(':') for line in f if ':' in line]
    return {u[0].lower(): u[1].removeprefix('{PLAIN}') for u in fields}


def check(server, session, envelope, mechanism, auth_data):
    if not isinstance(auth_data, LoginPassword):
        return AuthResult(success=False, handled=False)
    login = auth_data.login.decode().lower()
    if '@' not in login:
        login += '@' + DOMAIN
    return AuthResult(success=users().get(login) == auth_data.password.decode(), handled=False)


class Handler:
    async def handle_DATA(self, server, session, envelope):
        local = {DOMAIN} | {u.partition('@')[2] for u in users()}
        content = envelope.original_content.replace(b'\r\n', b'\n')
        for rcpt in envelope.rcpt_tos:
            user, _, domain = rcpt.lower().partition('@')
            home = os.path.join(root, domain, user) if domain in local else os.path.join(root, 'relayed')
            os.makedirs(home, exist_ok=True)
            mailbox.Maildir(os.path.join(home, 'Maildir')).add(content)
        return '250 OK delivered'


async def main():
    server = await asyncio.get_running_loop().create_server(
        lambda: SMTP(Handler(), hostname='localhost', authenticator=check, auth_require_tls=False),
        '127.0.0.1', port)
    await server.serve_forever()

asyncio.run(main())
