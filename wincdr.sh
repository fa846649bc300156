#!/bin/bash
# Starts wincdr (after ./build.sh) with the current folder as its working folder, where its
# c:\... files and the database live. Creates the database from the schema when it is missing, and
# the serial file /流水号表.xml from its seed.
here=$(cd "$(dirname "$0")" && pwd)
[ -e 'c:\dbCDR1.04.mdb' ] || sqlite3 'c:\dbCDR1.04.mdb' < "$here/004_wincdr/src/dbCDR.sql"
[ -e /流水号表.xml ] || cp "$here/004_wincdr/src/流水号表.xml" /流水号表.xml
exec mono "$here/004_wincdr/src/bin/Debug/net48/wincdr.exe" "$@"
