#!/usr/bin/env bash
# Local stand-in for the mail server that ClassCorreo and ClassCorreoSucesos send through (host from
# configuracionesauditoria 'IP o HOST CORREO ELECTRONICO', port 465, EnableSsl, i.e. STARTTLS on a plain
# connection). Debian's aiosmtpd does the work: it answers on 127.0.0.1:465, offers STARTTLS with a
# self-signed certificate made here at start time, and stores each message in the maildir given as
# the first argument (default /tmp/servicios/correo). The certificate is added to Mono's certificate
# store so that the program's validation callback (no SSL policy errors) accepts it.
set -e
maildir="${1:-/tmp/servicios/correo}"
tls="$(dirname "$maildir")/tls"
mkdir -p "$maildir" "$tls"
openssl req -x509 -newkey rsa:2048 -nodes -days 2 -subj "/CN=127.0.0.1" -addext "subjectAltName=IP:127.0.0.1,DNS:localhost" \
  -keyout "$tls/key.pem" -out "$tls/cert.pem" 2>/dev/null
cert-sync --quiet --user "$tls/cert.pem" >/dev/null
exec /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:465 --tlscert "$tls/cert.pem" --tlskey "$tls/key.pem" \
  -c aiosmtpd.handlers.Mailbox "$maildir"
