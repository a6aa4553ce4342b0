#!/usr/bin/env bash
# Opens FRMPABOLL through the host example on the database sytavan (made where missing).
# An argument is handed to the window as its call parameter, e.g. ./start.sh "APRI;3;2026; ;1".
set -e
cd "$(dirname "$0")"
./dbsetup.sh sytavan
dotnet build src/SytaVan.vbproj -nologo -v q
export MONO_IOMAP=all SYTAVAN_DB="${SYTAVAN_DB:-Host=localhost;Username=sytavan;Password=sytavan;Database=sytavan}"
if [ -z "$DISPLAY" ]; then exec xvfb-run -a mono src/bin/Debug/net48/SytaVan.exe "$@"; fi
exec mono src/bin/Debug/net48/SytaVan.exe "$@"
