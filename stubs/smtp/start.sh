#!/usr/bin/env bash
# Local stand-in for the mail server that ClassCorreo and ClassCorreoSucesos send through (host from
# configuracionesauditoria 'IP o HOST CORREO ELECTRONICO', port 587, EnableSsl: STARTTLS on a plain
# connection). It makes a self-signed certificate at start time and runs servidor.py (Debian's aiosmtpd)
# on 127.0.0.1:587, storing each message in the maildir given as the first argument (default
# /tmp/servicios/correo), one file per message under new/.
# The certificate (a fresh subject each start, so older ones don't clash) goes into Mono's certificate
# store, so that the program's validation callback (no SSL policy errors) accepts it.
set -e
maildir="${1:-/tmp/servicios/correo}"
tls="$(dirname "$maildir")/tls"
mkdir -p "$tls"
openssl req -x509 -newkey rsa:2048 -nodes -days 30 -subj "/O=servicios $(date +%s%N)/CN=127.0.0.1" \
  -keyout "$tls/key.pem" -out "$tls/cert.pem" 2>/dev/null
cert-sync --quiet --user "$tls/cert.pem" >/dev/null
exec /usr/bin/python3 "$(dirname "$0")/servidor.py" "$maildir" "$tls/cert.pem" "$tls/key.pem"
