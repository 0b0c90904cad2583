#!/usr/bin/env bash
# プログラムをビルドし、ホストのデータベースと画像（スタンドイン）を用意し、サイトの Web サーバのスタンドイン
# （FTP と HTTPS、ルートは src/bin/site）を動かして Mono で起動する。
cd "$(dirname "$0")"
bash setup.sh || exit 1
dotnet build src/DynamicHP.vbproj -nologo -v q -clp:ErrorsOnly || exit 1
cd src/bin/Debug/net48
mkdir -p db
[ -f db/C7ProDB.mdb ] || sqlite3 db/C7ProDB.mdb < ../../../../stubs/C7ProDB.sql
[ -d Html ] || cp -r ../../../../stubs/Html .
bash ../../../../stubs/site.sh ../../site || exit 1
if [ -n "${DISPLAY:-}" ]; then
  MONO_IOMAP=all exec mono DynamicHP.exe
else
  MONO_IOMAP=all exec xvfb-run -a -s "-screen 0 1280x1024x24" mono DynamicHP.exe
fi
