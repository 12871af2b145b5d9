#!/usr/bin/env bash
# Stand-in for a mail provider's SMTP server with STARTTLS (what 001's E-mail settings test with SSL on): Debian's
# aiosmtpd on localhost (port 587, or the one given), with a self-signed certificate for "localhost" that Mono is told
# to trust (cert-sync --user: run 001 with the same HOME). Any login is accepted; every mail is printed here.
# Needs: apt-get install -y python3-aiosmtpd openssl. Usage: bash stubs/mailserver-tls.sh [port]
map="$HOME/.biljart-smtp-tls"
mkdir -p "$map"
if [ ! -f "$map/cert.pem" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -keyout "$map/key.pem" -out "$map/cert.pem" -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=DNS:localhost" 2>/dev/null
  cert-sync --user "$map/cert.pem" >/dev/null
fi
# Mono's TLS offers what OpenSSL 3 refuses at its default security level: the server accepts it.
exec /usr/bin/python3 -u - "$map" "${1:-587}" <<'PY'
import ssl, sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Debugging
from aiosmtpd.smtp import AuthResult
tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
tls.set_ciphers("DEFAULT:@SECLEVEL=0")
tls.load_cert_chain(sys.argv[1] + "/cert.pem", sys.argv[1] + "/key.pem")
Controller(Debugging(sys.stdout), hostname="127.0.0.1", port=int(sys.argv[2]), tls_context=tls, require_starttls=True,
           authenticator=lambda server, session, envelope, mechanism, data: AuthResult(success=True)).start()
print("SMTP met STARTTLS op localhost:" + sys.argv[2])
while True:
    time.sleep(3600)
PY
