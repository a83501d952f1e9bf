"""Stand-in for the update server: serves the files of a folder on 127.0.0.1.

Usage: python3 update_server.py [FOLDER] [PORT]   (defaults: this folder, 8716)
The program reaches it through http_proxy, so requests arrive in proxy form
("GET http://www.vendor.example/data/version_data") and are answered by their path.
"""
import functools, http.server, os, sys, urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return super().translate_path(urllib.parse.urlsplit(path).path)


folder = sys.argv[1] if len(sys.argv) > 1 else os.path.dirname(os.path.abspath(__file__))
port = int(sys.argv[2]) if len(sys.argv) > 2 else 8716
http.server.ThreadingHTTPServer(("127.0.0.1", port), functools.partial(Handler, directory=folder)).serve_forever()
