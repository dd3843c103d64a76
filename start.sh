#!/usr/bin/env bash
# Builds the program and starts it as a user of the rental version finds it: beside the exe, db\
# holds the listing program's database file (an empty C11ProDB.mdb serves; only its name is read).
# Arguments are handed on as the listing program's switch, e.g. "ce path/C_WelleNor.csv".
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/WelleNor.vbproj -nologo -v q
app=src/bin/Debug/net48
ls "$app"/db/*DB.mdb "$app"/B_db/*DB.mdb >/dev/null 2>&1 || { mkdir -p "$app/db"; : > "$app/db/C11ProDB.mdb"; }
export MONO_IOMAP=all
cd "$app"
exec mono WelleNor.exe "$@"
