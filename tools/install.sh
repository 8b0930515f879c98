#!/usr/bin/env bash
# Sets up an install folder of MyFreeArchiv on this machine: the built programs (bin/), the
# database MyFreeArchiv.fdb made from 004_MyFreeArchiv/src/MyFreeArchiv.sql, the field list
# DataMapper.csv (the login imports it), MyFreeArchiv.ini, images/ and Hilfe/.
# Usage: tools/install.sh <install folder>   (build first)
# The Firebird server must run (SYSDBA/masterkey, see .ci/run).
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
ziel=$(mkdir -p "$1" && cd "$1" && pwd)
daten=${MYFREEARCHIV_DATEN:-$ziel/Daten}

cp -a "$top"/bin/*.exe "$top"/bin/*.dll "$top"/bin/*.config "$ziel"/ 2>/dev/null || true
cp "$top/004_MyFreeArchiv/src/DataMapper.csv" "$ziel"/
mkdir -p "$ziel/images" "$ziel/Hilfe" "$daten"/{DMS,JPL,JPLPDF,JPLDOK}
chmod 777 "$ziel"

rm -f "$ziel/MyFreeArchiv.fdb"
echo "create database 'localhost:$ziel/MyFreeArchiv.fdb' user 'SYSDBA' password 'masterkey' default character set UTF8;" | isql-fb -q
isql-fb -q -user SYSDBA -password masterkey "localhost:$ziel/MyFreeArchiv.fdb" -i "$top/004_MyFreeArchiv/src/MyFreeArchiv.sql"

# The keys the launcher writes on a first start, pointing at folders of this machine.
cat > "$ziel/MyFreeArchiv.ini" <<INI
DATEIOCRUPDATE|$daten/OCRUPDATE.txt|
Verdeckt|J|
FILEPATHMASKENAUFRUF|$daten/DMS/|
FILEPATHMASKENAUFRUFSTOP|$daten/DMS/xStopMaskenaufruf.txt|
JPLPATH|$daten/JPL/|
JPLPATHPDF|$daten/JPLPDF/|
JPLPATHDOK|$daten/JPLDOK/|
DATEISYNCHROUPDATE|$daten/JPL/xSynchroUpdate.txt|
DATEIPROTOKOLLFEHLER|$daten/JPL/Fehler/Fehlerprotokoll.csv|
INI
echo "Installiert: $ziel"
