#!/usr/bin/env bash
# Starts the stand-ins of stubs/ and then the program under Mono; its own settings file
# (ZALVORIO.exe.config, from src/app.config) points it at the stand-ins on this machine.
set -e
cd "$(dirname "$0")"
bash stubs/start.sh
# The machine's code in GENERAL/USUARIO, where VB's GetSetting reads it under Mono, so that
# OBTENER_SERIAL finds it and calls no Windows DLL (kernel32) on the way in.
CLAVE="$HOME/.mono/registry/CurrentUser/software/vb and vba program settings/zalvorio/general"
if ! grep -qs 'name="USUARIO"' "$CLAVE/values.xml"; then
  mkdir -p "$CLAVE"
  [ -f "$CLAVE/values.xml" ] || echo '<values>' > "$CLAVE/values.xml" && sed -i '/<\/values>/d' "$CLAVE/values.xml"
  printf '<value name="USUARIO"\ntype="string">%s</value>\n</values>\n' "$(tr -dc 0-9 </etc/machine-id | head -c 15)" >> "$CLAVE/values.xml"
fi
export MONO_IOMAP=all LANG=es_ES.UTF-8
exec mono src/bin/Debug/net48/ZALVORIO.exe "$@"
