# Stands in for Gmail's SMTP server (smtp.gmail.com:587) that clsGlobals.SetupGmailServer talks to:
# Debian's python3-aiosmtpd on localhost:PORT with STARTTLS and a login that accepts any address and
# password, writing each message it receives into the Maildir folder MAILDIR.
# Run: /usr/bin/python3 stubs/Smtp/smtpd.py PORT MAILDIR   (then WORKSCHED_SMTP=localhost:PORT)
# Its self-signed certificate for localhost is made in ~/.worksched/smtp when absent and trusted for
# Mono with `cert-sync --user`. Mono 6.8's SmtpClient speaks TLS 1.0 only, so the context allows it.
# Prints "ready" when it listens; stops when its standard input closes (Ctrl-D), on Ctrl-C or SIGTERM.
import os, ssl, subprocess, sys
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import SMTP, AuthResult

port, maildir = int(sys.argv[1]), sys.argv[2]
folder = os.path.expanduser("~/.worksched/smtp")
cert, key = os.path.join(folder, "cert.pem"), os.path.join(folder, "key.pem")
if not os.path.exists(cert):
    os.makedirs(folder, exist_ok=True)
    subprocess.run(["openssl", "req", "-x509", "-newkey", "rsa:2048", "-nodes", "-days", "3650", "-keyout", key,
                    "-out", cert, "-subj", "/CN=localhost", "-addext", "subjectAltName=DNS:localhost"],
                   check=True, capture_output=True)
subprocess.run(["cert-sync", "--user", cert], check=True, capture_output=True)

context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.minimum_version = ssl.TLSVersion.TLSv1
context.set_ciphers("DEFAULT:@SECLEVEL=0")
context.load_cert_chain(cert, key)
SMTP.line_length_limit = 1 << 20   # the program sends HTML lines of about 2,000 characters

server = Controller(Mailbox(maildir), hostname="localhost", port=port, tls_context=context,
                    authenticator=lambda *args: AuthResult(success=True))
server.start()
print("ready", flush=True)
try:
    sys.stdin.read()
finally:
    server.stop()
