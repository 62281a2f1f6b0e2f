#!/usr/bin/env bash
# Builds the program and starts it under Xvfb (or on $DISPLAY when one is set), with its data in
# ./run: ElteTo.ini beside the program points the database, pictures and help there, and the
# database is made from src/Data/schema.sql when it is missing. Needs what .ci/run installs.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/Zentemex.vbproj -nologo -v q
bin=src/bin/Debug
run=$PWD/run
mkdir -p "$run/data" "$run/pics"
[ -f "$run/data/velviza4.mdb" ] || sqlite3 "$run/data/velviza4.mdb" < src/Data/schema.sql
cp -n src/Data/pics/* "$run/pics/" 2>/dev/null || true
[ -f "$bin/ElteTo.ini" ] || printf '[ElteTo]\nDBMPath=%s/data/\nPicPath=%s/pics/\nHelpPath=%s/help.chm\n' "$run" "$run" "$run" > "$bin/ElteTo.ini"
bash .ci/printer.sh >/dev/null 2>&1 || true
export MONO_IOMAP=all MONO_HELP_VIEWER=/bin/true
if [ -n "${DISPLAY:-}" ]; then exec mono "$bin/ElteTo.exe" "$@"; fi
exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$bin/ElteTo.exe" "$@"
