#!/bin/sh
# Starts Pulltest under Mono, building it and making its database from the schema when missing.
here=$(cd "$(dirname "$0")" && pwd)
exe="$here/Pulltest/bin/Debug/net48/Pulltest.exe"
[ -f "$exe" ] || dotnet build -nologo "$here/Pulltest/Pulltest.vbproj" || exit 1
db="$HOME/Velvovo/Pulltest/pulltest.mdb"
if [ ! -f "$db" ]; then
    mkdir -p "$(dirname "$db")" && sqlite3 "$db" < "$here/Pulltest/pulltest.sql"
fi
MONO_IOMAP=all exec mono "$exe" "$@"
