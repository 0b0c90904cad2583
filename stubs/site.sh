#!/usr/bin/env bash
# スタンドインの Web サーバ（stubs/site.py: FTP 127.0.0.1:21 と HTTPS 127.0.0.1:443）をルート $1 で裏で動かす。
# 初回は 127.0.0.1 の証明書を作り、このマシンの信頼する証明書（Mono の分も cert-sync で）に加える。
# FTP の利用者とパスワードは dynhp / dynhp-pass（サーバ設定でこれを保存する）。
root=$(mkdir -p "$1" && cd "$1" && pwd) || exit 1
here=$(cd "$(dirname "$0")" && pwd)
crt=/usr/local/share/ca-certificates/dynamichp-site.crt
key=/etc/ssl/private/dynamichp-site.key
if [ ! -f "$crt" ]; then
  mkdir -p "$(dirname "$crt")" "$(dirname "$key")"
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=127.0.0.1" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost" -keyout "$key" -out "$crt" 2>/dev/null || exit 1
  update-ca-certificates >/dev/null 2>&1
  cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1 || exit 1
fi
pkill -f "stubs/site.py" 2>/dev/null
sleep 0.5
setsid /usr/bin/python3 "$here/site.py" "$root" "$crt" "$key" dynhp dynhp-pass >/dev/null 2>&1 < /dev/null &
for i in $(seq 50); do
  (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/443) 2>/dev/null && exit 0
  sleep 0.2
done
echo "site.sh: サーバが起動しません" >&2
exit 1
