#!/usr/bin/env bash
# Sets up what the stand-ins need on this machine (run as root by .ci/run and before the start):
# the Spanish locale, the forms' font, the stand-in printer queue and the certificate of the SMTP stand-in.
set -e
cd "$(dirname "$0")/.."
# --- the Spanish locale (LANG=es_ES.UTF-8: Mono reads the program's UTF-8 schema with it) ---
if ! locale -a 2>/dev/null | grep -qi '^es_ES.utf8$'; then
  sed -i '/es_ES.UTF-8/s/^# //' /etc/locale.gen && locale-gen >/dev/null
fi
# --- the forms' fonts: Wine's Tahoma (fonts-wine), which the forms name, in fontconfig's path ---
mkdir -p /usr/local/share/fonts
if [ ! -e /usr/local/share/fonts/wine ]; then ln -s /usr/share/wine/fonts /usr/local/share/fonts/wine && fc-cache -f >/dev/null; fi
# --- printer ---
# CUPS with a cups-pdf queue "PDF" as the default printer: each job becomes a PDF in ~/PDF.
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 40); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF
# --- certificate ---
bash stubs/certificado.sh
