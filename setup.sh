#!/usr/bin/env bash
# 新しいマシンに足りないもの（Debian のパッケージ）を入れる。tests/run と start.sh が呼ぶ。
need=""
for p in mono-devel xvfb xauth sqlite3 python3-pyftpdlib openssl xdg-utils; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null || exit 1
fi
