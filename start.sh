#!/bin/sh
# Starts Pulltest under Mono, first making its database from the schema when it is missing.
here=$(cd "$(dirname "$0")" && pwd)
db="$HOME/Velvovo/Pulltest/pulltest.mdb"
if [ ! -f "$db" ]; then
    mkdir -p "$(dirname "$db")" && sqlite3 "$db" < "$here/003_Pulltest/src/pulltest.sql"
fi
MONO_IOMAP=all exec mono "$here/003_Pulltest/src/bin/Debug/net48/Pulltest.exe" "$@"
