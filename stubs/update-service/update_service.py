#!/usr/bin/env python3
"""Stand-in for the update service the program asks for new versions (it cannot be had here).

Serves one installer file as the newest version of every product:
  GET /version?productId=N&version=V  ->  "<version>\n<name>_<version>_<md5>.msi\n"
  GET /files/<that name>              ->  the file's bytes
Start: python3 update_service.py [--port 8765] [--version 20.1.0.1] [--file installer.msi]
"""
import argparse
import hashlib
import os
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import unquote, urlparse

args = argparse.ArgumentParser()
args.add_argument("--port", type=int, default=8765)
args.add_argument("--version", default="20.1.0.1")  # the program's own version: nothing newer
args.add_argument("--file", default=__file__)  # any file stands for the installer
opts = args.parse_args()

with open(opts.file, "rb") as f:
    payload = f.read()
name = "TaxSoftware_%s_%s.msi" % (opts.version, hashlib.md5(payload).hexdigest())


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        path = urlparse(self.path).path
        if path == "/version":
            self.answer(("%s\n%s\n" % (opts.version, name)).encode(), "text/plain")
        elif unquote(path) == "/files/" + name:
            self.answer(payload, "application/octet-stream")
        else:
            self.send_error(404)

    def answer(self, body, kind):
        self.send_response(200)
        self.send_header("Content-Type", kind)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


ThreadingHTTPServer(("127.0.0.1", opts.port), Handler).serve_forever()
