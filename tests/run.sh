#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, starts the SQL Server stand-in on 127.0.0.1:14330
# with an empty database and the web-host stand-in on 127.0.0.1:18080, runs the xunit tests under Mono inside Xvfb, and prints "N passed, N failed".
set -u
top=$(cd "$(dirname "$0")/.." && pwd)
cd "$top"
export MONO_IOMAP=all
dotnet build stubs/SqlServer -v q -nologo || exit 1
dotnet build stubs/WebHost -v q -nologo || exit 1
dotnet build tests/teldalin.Tests.vbproj -v q -nologo || exit 1
data=$(mktemp -d)
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll --port 14330 --user sa --password teldalin \
  --data "$data" --schema src/AppFiles/schema.sql > "$data/server.log" 2>&1 &
server=$!
dotnet stubs/WebHost/bin/Debug/net10.0/WebHost.dll --port 18080 --files stubs/WebHost/updates > "$data/webhost.log" 2>&1 &
webhost=$!
trap 'kill $server $webhost 2>/dev/null; rm -rf "$data"' EXIT
for port in 14330 18080; do
  for i in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.5; done
done
cd tests/bin/Debug
xvfb-run -a mono xunit.console.exe teldalin.Tests.dll -noshadow -parallel none "$@" 2>&1 | tee "$data/tests.log"
line=$(grep -E "Total: [0-9]+" "$data/tests.log" | tail -n 1)
total=$(echo "$line" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$line" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$line" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
skipped=$(echo "$line" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
if [ -z "$line" ]; then echo "0 passed, 1 failed"; exit 1; fi
failed=$((failed + errors))
echo "$((total - failed - skipped)) passed, $failed failed"
[ "$failed" -eq 0 ]
