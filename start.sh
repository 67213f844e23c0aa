#!/usr/bin/env bash
# Starts teldalin: builds it, starts the SQL Server stand-in (data in ~/.teldalin/sql) unless one
# already listens on 127.0.0.1:14330, the web-host stand-in on 127.0.0.1:18080, then runs the
# program under Mono (inside Xvfb without a display).
set -u
top=$(cd "$(dirname "$0")" && pwd)
cd "$top"
dotnet build src/teldalin.vbproj -v q -nologo || exit 1
dotnet build stubs/SqlServer -v q -nologo || exit 1
dotnet build stubs/WebHost -v q -nologo || exit 1
mkdir -p ~/.teldalin/sql
if ! (echo > /dev/tcp/127.0.0.1/14330) 2>/dev/null; then
  dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll --port 14330 --user sa --password teldalin \
    --data ~/.teldalin/sql --schema src/AppFiles/schema.sql > ~/.teldalin/sql/server.log 2>&1 &
  for i in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/14330) 2>/dev/null && break; sleep 0.5; done
fi
if ! (echo > /dev/tcp/127.0.0.1/18080) 2>/dev/null; then
  dotnet stubs/WebHost/bin/Debug/net10.0/WebHost.dll --port 18080 --files stubs/WebHost/updates > ~/.teldalin/webhost.log 2>&1 &
fi
cd src/bin/Debug
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then exec mono teldalin.exe; else exec xvfb-run -a mono teldalin.exe; fi
