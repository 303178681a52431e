#!/bin/sh
# Starts the program: makes the database from db/ when it is missing, then runs the main menu YKMN00
# from the output folder on the current display.
cd "$(dirname "$0")/bin" || exit 1
if [ ! -f YKDATA.db ]; then
    sqlite3 YKDATA.db < ../db/schema.sql && sqlite3 YKDATA.db < ../db/seed.sql || { rm -f YKDATA.db; exit 1; }
fi
LANG=ja_JP.UTF-8 MONO_IOMAP=all exec mono YKMN00.exe "$@"
