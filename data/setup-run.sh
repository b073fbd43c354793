#!/usr/bin/env bash
# Lays out the git-ignored run folder from data/, where the programs, the web host and the tests
# start: the Access databases as SQLite files at the paths the code names ("C:" is a folder here),
# and the Office samples folder with blank placeholder pictures, under each spelling that Mono's
# file calls look for. The share \\samplehost.example\c that 025 reads is the folder
# run/samplehost.example, linked from /samplehost.example, where Mono looks for it.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
mkdir -p "$root/run"
cd "$root/run"

database() {
  rm -f "$2"
  mkdir -p "$(dirname "$2")"
  sqlite3 "$2" < "$root/data/$1"
}
database northwind.sql "C:/Program Files/Microsoft Office/Office10/Samples/Northwind.mdb"
database dbdatatypes.sql "C:/pawvbnet/MetaDataLooping/bin/dbDataTypes.mdb"
database dbdatatypes.sql "C:/bravelio/MetaDataLooping/bin/dbDataTypes.mdb"
database mynwtables.sql MyNWTables.mdb
database mynwtables-workgroup.sql MyNWTables.mdw
# The SQL Server stand-in's Northwind on server localhost, with the SQL logins it accepts.
database northwind.sql localhost/Northwind.mdf
sqlite3 localhost/Northwind.mdf "CREATE TABLE Logins (UserName VARCHAR(128) PRIMARY KEY, Password VARCHAR(128));
INSERT INTO Logins VALUES ('SampleUser', 'YOUR_PASSWORD');"

# A blank 32 x 32 picture for each of the first five employees.
python3 - blank.bmp <<'PY'
import struct, sys
pixels = b'\xff' * 32 * 32 * 3
header = b'BM' + struct.pack('<IHHI', 54 + len(pixels), 0, 0, 54)
header += struct.pack('<IiiHHIIiiII', 40, 32, 32, 1, 24, 0, len(pixels), 2835, 2835, 0, 0)
open(sys.argv[1], 'wb').write(header + pixels)
PY
pictures() {
  mkdir -p "$1"
  for id in 1 2 3 4 5; do cp blank.bmp "$1/EmpID$id.bmp"; done
}
# DirectoryInfo maps '\' to '/' but keeps the case; Directory.GetFiles and Image.FromFile take a
# path with a drive letter as one literal name.
pictures "c:/program files/microsoft office/office10/samples"
ln -sfn "c:/program files/microsoft office/office10/samples" 'c:\program files\microsoft office\office10\samples\'
for id in 1 2 3 4 5; do cp blank.bmp "C:\\Program Files\\Microsoft Office\\Office10\\Samples\\EmpID$id.bmp"; done
pictures "samplehost.example/c/program files/microsoft office/office10/samples"
pictures "samplehost.example/c/program files/microsoft office/office/samples"
rm blank.bmp
sudo=""
[ "$(id -u)" = 0 ] || sudo=sudo
$sudo ln -sfn "$root/run/samplehost.example" /samplehost.example
