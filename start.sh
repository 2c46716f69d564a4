#!/usr/bin/env bash
# Starts the program: PostgreSQL with a new database loaded from the schema, then the host stand-in.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
bash stubs/db.sh "${GARLAREN_DBNAME:-garlaren}"
dotnet build -nologo -v q stubs/Host/Host.vbproj
exec mono stubs/Host/bin/Debug/GarlaRenHost.exe "$@"
