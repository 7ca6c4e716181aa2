#!/usr/bin/env bash
# Sets up what the stand-ins need on this machine (run as root by .ci/run and before the start):
# the stand-in printer queue and the certificate of the SMTP stand-in.
set -e
cd "$(dirname "$0")/.."
# --- printer (issue 8) ---
# CUPS with a cups-pdf queue "PDF" as the default printer: each job becomes a PDF in ~/PDF.
pgrep -x cupsd >/dev/null || cupsd
until lpstat -r >/dev/null 2>&1; do sleep 0.5; done
lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
lpadmin -d PDF
# --- certificate (issue 9) ---
bash stubs/certificado.sh
