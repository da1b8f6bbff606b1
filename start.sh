#!/bin/sh
# Builds and starts the program here: under Mono, with stubs/ first on PATH and MONO_IOMAP=all,
# in the working folder data/, where the program's c:\sb is data/c:/sb. It needs a display.
set -e
top=$(cd "$(dirname "$0")" && pwd)
dotnet build "$top/src" -nologo -v q
sb="$top/data/c:/sb"
mkdir -p "$sb/op" "$sb/pd" "$sb/mr"
cp "$top/src/sb/pd/pd.vbs" "$sb/pd/"
cp "$top/src/sb/mr/mr.vbs" "$sb/mr/"
for db in SBUD SBUL; do
    [ -f "$sb/op/$db" ] || sqlite3 "$sb/op/$db" < "$top/src/sb/op/$db.sql"
done
cd "$top/data"
PATH="$top/stubs:$PATH" MONO_IOMAP=all exec mono "$top/src/bin/Debug/net48/SmartBackup.exe"
