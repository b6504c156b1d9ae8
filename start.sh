#!/usr/bin/env bash
# Starts the SQL Server stand-in on 127.0.0.1:11433 (data in app/sqldata; TRACE_PC is restored
# from INITDB/TRACE_PC_INIT.bak on first run), then the program, pointed at it.
set -euo pipefail
cd "$(dirname "$0")"
# Japanese Windows' UI font mapped to IPA Gothic, so the forms keep their designed size (fonts.conf).
export FONTCONFIG_FILE="$PWD/fonts.conf"
dotnet build stubs/SqlServer -nologo -v q
dotnet build src -nologo -v q
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServerStandIn.dll 11433 app/sqldata TRACE_PC=app/INITDB/TRACE_PC_INIT.bak &
server=$!
trap 'kill $server' EXIT
until (exec 3<>/dev/tcp/127.0.0.1/11433) 2>/dev/null; do sleep 0.2; done
export TRACE_PC_CONNECTION="Data Source=127.0.0.1,11433;Initial Catalog=TRACE_PC;User ID=sa;Password=standin"
MONO_IOMAP=all mono app/bin/StringTracePC.exe
