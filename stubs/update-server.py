#!/usr/bin/env python3
"""Stand-in for the update servers that WoT Mod Manager downloads from.

Answers GET requests from a folder laid out as host/path (http://updates.example/version.txt
is ROOT/updates.example/version.txt), bound to 127.0.0.1. The program reaches it through
http_proxy=http://127.0.0.1:PORT, so the addresses in its code stay as they are.
Usage: update-server.py ROOT [PORT]   (PORT defaults to 8080)
"""
import http.server
import os
import sys
import urllib.parse

ROOT = os.path.abspath(sys.argv[1])
PORT = int(sys.argv[2]) if len(sys.argv) > 2 else 8080


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        url = urllib.parse.urlsplit(self.path)
        host = url.hostname or self.headers.get("Host", "").split(":")[0]
        path = os.path.normpath(os.path.join(ROOT, host, urllib.parse.unquote(url.path).lstrip("/")))
        if not path.startswith(ROOT + os.sep) or not os.path.isfile(path):
            self.send_error(404)
            return
        with open(path, "rb") as f:
            data = f.read()
        self.send_response(200)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


http.server.ThreadingHTTPServer(("127.0.0.1", PORT), Handler).serve_forever()
