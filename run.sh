#!/usr/bin/env bash
# Builds the SQL Server stand-in (stubs/SqlServer) and starts it on 127.0.0.1, then
#   ./run.sh start [USER [ACCESS]]  opens the Chart of Items through the example host
#                                   (database garvebex.db, made from src/schema.sql when new)
#   ./run.sh test                   runs the tests on a fresh database
set -euo pipefail
cd "$(dirname "$0")"
port=${GARVEBEX_PORT:-14330}
dotnet build stubs/SqlServer -o out/stub -nologo -v q
if [ "${1:-}" = test ]; then db=$(mktemp -u /tmp/garvebex-XXXXXX.db); else db=garvebex.db; fi
dotnet out/stub/SqlServer.dll "$port" "$db" src/schema.sql &
stub=$!
trap 'kill $stub; [ "${1:-}" != test ] || rm -f "$db"' EXIT
for _ in $(seq 100); do (echo >/dev/tcp/127.0.0.1/"$port") 2>/dev/null && break; sleep 0.2; done
export MONO_IOMAP=all GARVEBEX_CONN="Data Source=127.0.0.1,$port;User ID=garvebex;Password=garvebex"
if [ "${1:-}" = test ]; then
    # A window manager makes the form the active window, which SendKeys (Enter moves on) needs.
    xvfb-run -a sh -c 'matchbox-window-manager -use_titlebar no & dotnet test tests'
else
    dotnet build example -o out/example -nologo -v q
    mono out/example/Example.exe "$GARVEBEX_CONN" "${2:-admin}" "${3:-1111}"
fi
