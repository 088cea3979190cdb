#!/bin/sh
# Builds the shipped databases (SQLite files keeping the Jet .mdb names) from their SQL text:
# iScope5_Empty.mdb (main database template) and P_Craftsman.mdb (default price list).
set -e
cd "$(dirname "$0")"
for name in iScope5_Empty P_Craftsman; do
    rm -f "$name.mdb"
    sqlite3 -bail "$name.mdb" < "$name.sql"
done
