#!/usr/bin/env bash
# Starts the stand-ins of stubs/ in the background (each built by tests/run.sh) and waits until
# they answer. Data and logs go to ${ZALVORIO_STUBS_DATA:-/tmp/zalvorio-stubs}.
set -e
cd "$(dirname "$0")/.."
DATA=${ZALVORIO_STUBS_DATA:-/tmp/zalvorio-stubs}
mkdir -p "$DATA"
export MONO_IOMAP=all LANG=es_ES.UTF-8
# --- data server ---
if ! (exec 3<>/dev/tcp/127.0.0.1/52971) 2>/dev/null; then
  rm -rf "$DATA/db"
  nohup mono stubs/DataServer/bin/Debug/net48/DataServer.exe "$DATA/db" 52971 >> "$DATA/dataserver.log" 2>&1 &
  for i in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/52971) 2>/dev/null && break; sleep 0.2; done
fi
# --- SMS, SMTP ---
bash stubs/certificado.sh "$DATA"
[ -f "$DATA/cuentas_sms.txt" ] || echo "zalvorio|zalvorio|500" > "$DATA/cuentas_sms.txt"
[ -f "$DATA/cuentas_pushbullet.txt" ] || echo "o.zalvorio|ujzalvorio|sjzalvorio|Movil de la tienda" > "$DATA/cuentas_pushbullet.txt"
[ -f "$DATA/cuentas_email.txt" ] || echo "tienda@example.com|zalvorio" > "$DATA/cuentas_email.txt"
nohup mono stubs/SmsServer/bin/Debug/net48/SmsServer.exe 52972 "$DATA" >> "$DATA/sms.log" 2>&1 &
nohup mono stubs/SmtpServer/bin/Debug/net48/SmtpServer.exe 52587 "$DATA" >> "$DATA/smtp.log" 2>&1 &
for i in $(seq 100); do curl -s -o /dev/null http://127.0.0.1:52972/ && (exec 3<>/dev/tcp/127.0.0.1/52587) 2>/dev/null && break; sleep 0.2; done
