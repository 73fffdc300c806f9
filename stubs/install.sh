#!/bin/sh
# Stand-in for the installer's part: makes the data file from the schema script where it is
# missing, in CommonApplicationData (/usr/share under Mono)/AgendaLANRELIX Lite/Data.
dir="/usr/share/AgendaLANRELIX Lite/Data"
[ -f "$dir/AgendaLANRELIX.mdb" ] && exit 0
mkdir -p "$dir" && sqlite3 "$dir/AgendaLANRELIX.mdb" < "$(dirname "$0")/../001_AgendaLANRELIXLite/src/Data/AgendaLANRELIX.sql"
