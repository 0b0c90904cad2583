# スタンドイン: サイトの Web サーバ（ホスト）の代わり。同じルート（/htdocs, /secure）の上で
#  - FTP（Debian の pyftpdlib）を 127.0.0.1:21 で、利用者と パスワードを付けて
#  - HTTPS を 127.0.0.1:443 で（ルートのファイルを返す。/secure/c/import/create.php だけは
#    アップロードされた取り込みデータ（bukken.csv かマスタの CSV）がそのフォルダにあれば id="ret" の値を OK、無ければ NG にしたページ）
# 動かす。使い方: site.py ルート 証明書 鍵 利用者 パスワード
import functools, http.server, os, ssl, sys, threading
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer

root, cert, key, user, password = sys.argv[1:6]
IMPORT_FILES = ["bukken.csv", "ensen.csv", "eki.csv", "madori.csv", "category.csv", "categorytype.csv",
                "trait.csv", "kind.csv", "recommend.csv", "gyousya.csv", "search_set.csv"]


class Handler(http.server.SimpleHTTPRequestHandler):
    def do_GET(self):
        path = self.path.split("?")[0]
        if not path.endswith("/import/create.php"):
            return super().do_GET()
        folder = self.translate_path(path.rsplit("/", 1)[0])
        ret = "OK" if any(os.path.isfile(os.path.join(folder, f)) for f in IMPORT_FILES) else "NG"
        body = ('<html><body><p>%s</p><input type="hidden" id="ret" value="%s"></body></html>' % (ret, ret)).encode()
        self.send_response(200)
        self.send_header("Content-Type", "text/html; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


authorizer = DummyAuthorizer()
authorizer.add_user(user, password, root, perm="elradfmwMT")
FTPHandler.authorizer = authorizer
ftp = FTPServer(("127.0.0.1", 21), FTPHandler)

https = http.server.ThreadingHTTPServer(("127.0.0.1", 443), functools.partial(Handler, directory=root))
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.load_cert_chain(cert, key)
https.socket = context.wrap_socket(https.socket, server_side=True)

threading.Thread(target=https.serve_forever, daemon=True).start()
ftp.serve_forever()
