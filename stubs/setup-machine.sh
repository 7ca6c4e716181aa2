#!/usr/bin/env bash
# Sets up what the stand-ins need on this machine (run as root by .ci/run and before the start):
# the stand-in printer queue and the certificate of the SMTP stand-in.
set -e
cd "$(dirname "$0")/.."
# --- printer (issue 8) ---
# --- certificate (issue 9) ---
