#!/usr/bin/env bash
# Makes, once per user, the certificate of the SMTP stand-in (stubs/SmtpServer) for localhost, the address src/app.config
# names in SMTP_SERVIDOR (Mono checks a host name against the certificate's DNS names only), and has this machine
# trust it, so the program's own certificate check passes: as root through update-ca-certificates (whose hook brings
# Mono's store up to date), else in the user's Mono store (cert-sync --user).
# Usage: bash stubs/certificado.sh [DATA]   (DATA, where the stand-in reads smtp.pfx, defaults as in stubs/start.sh)
set -e
DATA=${1:-${ZALVORIO_STUBS_DATA:-/tmp/zalvorio-stubs}}
CERT=$HOME/.zalvorio-smtp
mkdir -p "$DATA" "$CERT"
if [ ! -f "$CERT/smtp.pfx" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=DNS:localhost,IP:127.0.0.1" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$CERT/smtp.key" -out "$CERT/smtp.crt" 2>/dev/null
  openssl pkcs12 -export -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -passout pass: \
    -inkey "$CERT/smtp.key" -in "$CERT/smtp.crt" -out "$CERT/smtp.pfx"
fi
cp "$CERT/smtp.pfx" "$DATA/smtp.pfx"
if [ "$(id -u)" = 0 ]; then
  cmp -s "$CERT/smtp.crt" /usr/local/share/ca-certificates/zalvorio-smtp.crt && exit 0
  cp "$CERT/smtp.crt" /usr/local/share/ca-certificates/zalvorio-smtp.crt
  update-ca-certificates >/dev/null 2>&1
else
  cert-sync --quiet --user "$CERT/smtp.crt"
fi
