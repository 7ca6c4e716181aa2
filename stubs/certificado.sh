#!/usr/bin/env bash
# Makes, once per data folder (kept beside the stand-ins' data, so the running stand-in and the machine's trust
# hold the same one), the certificate of the SMTP stand-in (stubs/SmtpServer) for localhost, the address src/app.config
# names in SMTP_SERVIDOR (Mono checks a host name against the certificate's DNS names only), and has this machine
# trust it, so the program's own certificate check passes: as root through update-ca-certificates (whose hook brings
# Mono's store up to date), else in the user's Mono store (cert-sync --user).
# Usage: bash stubs/certificado.sh [DATA]   (DATA, where the stand-in reads smtp.pfx, defaults as in stubs/start.sh)
set -e
DATA=${1:-${ZALVORIO_STUBS_DATA:-/tmp/zalvorio-stubs}}
mkdir -p "$DATA"
if [ ! -f "$DATA/smtp.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" \
    -addext "subjectAltName=DNS:localhost,IP:127.0.0.1" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$DATA/smtp.key" -out "$DATA/smtp.crt" 2>/dev/null
  openssl pkcs12 -export -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -passout pass: \
    -inkey "$DATA/smtp.key" -in "$DATA/smtp.crt" -out "$DATA/smtp.pfx"
fi
if [ "$(id -u)" = 0 ]; then
  TRUST=/usr/local/share/ca-certificates/zalvorio-smtp.crt
  cmp -s "$DATA/smtp.crt" $TRUST && exit 0
  # Mono's store keeps one certificate a subject: the one trusted before leaves it first (certmgr
  # names a certificate by the SHA-256 of its signed part)
  [ -f $TRUST ] && certmgr -del -c -m Trust "$(openssl x509 -in $TRUST -outform der |
    openssl asn1parse -inform der -strparse 4 -noout -out /dev/stdout | sha256sum | cut -c1-64)" >/dev/null
  cp "$DATA/smtp.crt" $TRUST
  update-ca-certificates >/dev/null 2>&1 && cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
else
  cert-sync --quiet --user "$DATA/smtp.crt"
fi
