#!/bin/bash
# Starts the program: PostgreSQL and the stand-ins (.ci/services.sh) when not running, then
# CP/src/bin/Debug/CP.exe under Mono (MONO_IOMAP=all, stubs/vbnc and stubs/cmd on PATH, Xvfb when
# there is no display). Installs nothing. The first time it writes the two settings files the program reads
# at start, pointing it at this machine: PATH_CONFIGURACION.XML beside CP.exe (one data folder,
# .run/datos) and that folder's CONFIGURACION.XML (SQL Server stand-in, licence and version
# services on 127.0.0.1). No licence is configured: the program stops at its licence check.
set -euo pipefail
ROOT="$(cd "$(dirname "$0")" && pwd)"; cd "$ROOT"
BIN="$ROOT/CP/src/bin/Debug"

[ -f "$BIN/CP.exe" ] || dotnet build CP.sln -c Debug -nologo -v q
bash .ci/services.sh

DATOS="$ROOT/.run/datos"
mkdir -p "$DATOS"
if [ ! -f "$BIN/PATH_CONFIGURACION.XML" ]; then
  cat > "$BIN/PATH_CONFIGURACION.XML" <<EOF
<CONFIGURACION>
<VERSION>2</VERSION>
<PATHS>
<PATH>$DATOS</PATH>
</PATHS>
</CONFIGURACION>
EOF
fi
if [ ! -f "$DATOS/CONFIGURACION.XML" ]; then
  cat > "$DATOS/CONFIGURACION.XML" <<EOF
<CONFIGURACION>
<VERSION>1</VERSION>
<SERVIDOR_SQLSERVER>127.0.0.1</SERVIDOR_SQLSERVER>
<INSTANCIA_SQLSERVER>SQLEXPRESS</INSTANCIA_SQLSERVER>
<NOMBRE_BASE_DATOS>CP</NOMBRE_BASE_DATOS>
<LOGIN_NAME_SQLSERVER>sa</LOGIN_NAME_SQLSERVER>
<PASSWORD_SQLSERVER>cp</PASSWORD_SQLSERVER>
<NUMERO_ABONADO></NUMERO_ABONADO>
<LICENCIA_FINGERPRINT></LICENCIA_FINGERPRINT>
<HARDKEY_CONEXION></HARDKEY_CONEXION>
<HARDKEY_IP></HARDKEY_IP>
<HARDKEY_AUTODESCONEXION></HARDKEY_AUTODESCONEXION>
<HARDKEY_REINTENTOSRED></HARDKEY_REINTENTOSRED>
<HARDKEY_TIMEOUT></HARDKEY_TIMEOUT>
<HARDKEY_WATCHDOGS></HARDKEY_WATCHDOGS>
<wsLLAVES>http://127.0.0.1:8480/wsLLAVES/TABLA_LLAVES.asmx</wsLLAVES>
<wsVERSION>http://127.0.0.1:8480/wsVERSION/VERSIONES.asmx</wsVERSION>
<INFORMAR_ACTUALIZACION_DISPONIBLE>False</INFORMAR_ACTUALIZACION_DISPONIBLE>
<VERSION_ACTUALIZACION_INFORMADA></VERSION_ACTUALIZACION_INFORMADA>
<NOVEDADES_VERSION></NOVEDADES_VERSION>
<TOOLTIP>1</TOOLTIP>
<PROXY_URI></PROXY_URI>
<PROXY_USER></PROXY_USER>
<PROXY_PASSWORD></PROXY_PASSWORD>
</CONFIGURACION>
EOF
fi

# OpenSSL-Win32 as the X.509 certificate tools look for it (C:\OpenSSL-Win32\bin, which here names files in
# the program's folder): Debian's openssl and its configuration, run through stubs/cmd's cmd.exe.
if [ ! -e "$BIN/C:\OpenSSL-Win32\bin\openssl.exe" ]; then
  ln -s "$(command -v openssl)" "$BIN/C:\OpenSSL-Win32\bin\openssl.exe"
  ln -sf "$(openssl version -d | sed -E 's/^OPENSSLDIR: "(.*)"$/\1/')/openssl.cnf" "$BIN/C:\OpenSSL-Win32\bin\openssl.cfg"
fi

export MONO_IOMAP=all LANG=es_AR.UTF-8 PATH="$ROOT/stubs/cmd:$ROOT/stubs/vbnc:$PATH"
cd "$BIN"
if [ -n "${DISPLAY:-}" ]; then
  exec mono CP.exe "$@"
else
  exec xvfb-run -a mono CP.exe "$@"
fi
