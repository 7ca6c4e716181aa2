#!/usr/bin/env bash
# Starts the stand-ins of stubs/ in the background (each built by tests/run.sh) and waits until
# they answer. Data and logs go to ${ZALVORIO_STUBS_DATA:-/tmp/zalvorio-stubs}.
set -e
cd "$(dirname "$0")/.."
DATA=${ZALVORIO_STUBS_DATA:-/tmp/zalvorio-stubs}
mkdir -p "$DATA"
export MONO_IOMAP=all LANG=es_ES.UTF-8
# --- data server (issue 3) ---
# --- SMS, SMTP (issue 9) ---
