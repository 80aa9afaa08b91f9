# Local stand-in for the mail server (SMTP on port 587 with STARTTLS) that ClassCorreo and
# ClassCorreoSucesos send through. Debian's aiosmtpd does the SMTP work; each message is stored by
# its Mailbox handler as one file in the maildir. Any login is accepted. TLS 1.0 is allowed because
# Mono's SmtpClient offers nothing newer. Started by start.sh: servidor.py MAILDIR CERT KEY
import ssl
import sys
import threading

from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult

maildir, cert, key = sys.argv[1:4]
tls = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
tls.load_cert_chain(cert, key)
tls.minimum_version = ssl.TLSVersion.TLSv1
tls.set_ciphers("DEFAULT@SECLEVEL=0")
Controller(Mailbox(maildir), hostname="127.0.0.1", port=587, tls_context=tls, require_starttls=True,
           authenticator=lambda *args: AuthResult(success=True)).start()
threading.Event().wait()
