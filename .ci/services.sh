#!/bin/bash
# Starts what the program and the tests talk to, when not already running:
# PostgreSQL 15 and the stand-ins of stubs/ (each listens on 127.0.0.1 only).
set -euo pipefail
ROOT="$(cd "$(dirname "$0")/.." && pwd)"
RUN="$ROOT/.run"; mkdir -p "$RUN"

# PostgreSQL (Debian's cluster 15/main), and the role the SQL Server stand-in uses.
if ! pg_lsclusters -h 2>/dev/null | grep -q ' online'; then
  pg_ctlcluster 15 main start
fi
for i in $(seq 1 30); do pg_isready -q -h 127.0.0.1 && break; sleep 1; done
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname='cp'\"" | grep -q 1 || \
  su postgres -c "psql -qc \"CREATE ROLE cp LOGIN SUPERUSER PASSWORD 'cp'\""

# --- stubs/Services: AFIP WSAA/WSFEv1/Padrón A5/sr-padron v2, wsLLAVES, wsVERSION on HTTP 8480,
# SMTP sink 2525, FTP 2121 (stubs/Services/Services.xml).
if ! (exec 3<>/dev/tcp/127.0.0.1/8480) 2>/dev/null; then
  [ -f "$ROOT/stubs/Services/bin/Debug/Services.dll" ] || dotnet build "$ROOT/stubs/Services/Services.vbproj" -nologo -v q
  nohup dotnet "$ROOT/stubs/Services/bin/Debug/Services.dll" >>"$RUN/services.log" 2>&1 &
  for i in $(seq 1 30); do (exec 3<>/dev/tcp/127.0.0.1/8480) 2>/dev/null && break; sleep 1; done
fi
# --- end stubs/Services
# --- SQL Server stand-in (stubs/SqlServer): TDS on 127.0.0.1:1433, browser on UDP 1434, data in PostgreSQL ---
if ! (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; then
  SQLDLL="$ROOT/stubs/SqlServer/bin/Debug/SqlServer.dll"
  [ -f "$SQLDLL" ] || dotnet build "$ROOT/stubs/SqlServer/SqlServer.vbproj" -nologo -v q
  nohup dotnet "$SQLDLL" >"$RUN/sqlserver.log" 2>&1 &
  for i in $(seq 1 60); do (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null && break; sleep 0.5; done
fi
# --- end SQL Server stand-in ---
