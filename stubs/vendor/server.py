# Stand-in for the vendor's update and translation server (https://www.vendor.example): serves the
# files of the folder given as first argument over HTTPS on 127.0.0.1:443 with the certificate and
# key given next. "/?download=N" (the installer the program downloads) is served from download/N.
# setup.sh starts it.
import http.server
import ssl
import sys
import urllib.parse

folder, certificate, key = sys.argv[1:4]


class Handler(http.server.SimpleHTTPRequestHandler):
    def __init__(self, *args, **kwargs):
        super().__init__(*args, directory=folder, **kwargs)

    def translate_path(self, path):
        download = urllib.parse.parse_qs(urllib.parse.urlsplit(path).query).get("download")
        if download:
            path = "/download/" + download[0]
        return super().translate_path(path)


server = http.server.ThreadingHTTPServer(("127.0.0.1", 443), Handler)
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.load_cert_chain(certificate, key)
server.socket = context.wrap_socket(server.socket, server_side=True)
server.serve_forever()
