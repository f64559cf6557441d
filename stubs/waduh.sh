#!/usr/bin/env bash
# Stand-in for Windows' C:\Waduh: makes DIR the program's working folder from the shipped Waduh/
# (files already there are kept) and the database from its SQL. Under Mono the program's C:\Waduh\...
# and \Waduh\... names are plain relative file names, so each gets a link of that literal name to
# the file in DIR. Usage: waduh.sh DIR [updater.exe]
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
dir=$1
mkdir -p "$dir"
cp -rn "$root/Waduh/." "$dir/"
cd "$dir"
[ -f SKTL/DataAkreProdi.accdb ] || sqlite3 SKTL/DataAkreProdi.accdb < SKTL/DataAkreProdi.sql
for f in alasan.txt LogData.txt LogDataVerval.txt PDM/*.docx SKTL/*.docx SKTL/DataAkreProdi.accdb; do
  ln -sfn "$f" "C:\\Waduh\\${f//\//\\}"
done
for f in LogData.txt LogDataVerval.txt; do ln -sfn "$f" "\\Waduh\\$f"; done
if [ -n "${2:-}" ]; then cp "$2" updater.exe; fi
