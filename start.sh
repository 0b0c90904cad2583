#!/usr/bin/env bash
# プログラムをビルドし、ホストのデータベース（スタンドイン）を用意して Mono で起動する。
cd "$(dirname "$0")"
bash setup.sh || exit 1
dotnet build src/DynamicHP.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
cd src/bin/Debug/net48
mkdir -p db
[ -f db/C7ProDB.mdb ] || sqlite3 db/C7ProDB.mdb < ../../../../stubs/C7ProDB.sql
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all exec mono DynamicHP.exe
else
  MONO_IOMAP=all exec xvfb-run -a -s "-screen 0 1280x1024x24" mono DynamicHP.exe
fi
