#!/usr/bin/env python3
"""Stand-in for the program's web site and its usage-stats service.

For runs and tests on this machine. It listens on 127.0.0.1 only and serves:

  GET  /version              the latest version, given with --latest
  GET  /md5?version=V        the MD5 of the --release file when V is the latest version
  GET  /download             the --release file itself
  GET  /donate               the donation page
  GET  /donate_check?email=E "Y" for an e-mail registered through /register, else "N"
  POST /register  email=E    registers E as a donor (only a test calls it)
  POST /collect              records one usage-stats hit
  GET  /hits                 the recorded hits, one query string a line
"""
import argparse
import hashlib
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit

donors = set()
hits = []


class Handler(BaseHTTPRequestHandler):
    def answer(self, body, status=200, kind="text/plain"):
        data = body if isinstance(body, bytes) else body.encode()
        self.send_response(status)
        self.send_header("Content-Type", kind)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_GET(self):
        url = urlsplit(self.path)
        query = parse_qs(url.query)
        if url.path == "/version":
            self.answer(args.latest)
        elif url.path == "/md5":
            if query.get("version", [""])[0] == args.latest:
                self.answer(release_md5)
            else:
                self.answer("", 404)
        elif url.path == "/download":
            self.answer(release, kind="application/octet-stream")
        elif url.path == "/donate":
            self.answer("<html><body><h1>Donate</h1></body></html>", kind="text/html")
        elif url.path == "/donate_check":
            self.answer("Y" if query.get("email", [""])[0].lower() in donors else "N")
        elif url.path == "/hits":
            self.answer("\n".join(hits))
        else:
            self.answer("", 404)

    def do_POST(self):
        url = urlsplit(self.path)
        body = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode()
        if url.path == "/register":
            donors.add(parse_qs(body).get("email", [""])[0].lower())
            self.answer("OK")
        elif url.path == "/collect":
            hits.append(body)
            self.answer("OK")
        else:
            self.answer("", 404)

    def log_message(self, *_):
        pass


parser = argparse.ArgumentParser(description=__doc__.splitlines()[0])
parser.add_argument("--port", type=int, default=8765)
parser.add_argument("--latest", required=True, help="the latest version, such as 1.0.0.0")
parser.add_argument("--release", required=True, help="the file published as that version")
args = parser.parse_args()
with open(args.release, "rb") as f:
    release = f.read()
release_md5 = hashlib.md5(release).hexdigest()
ThreadingHTTPServer(("127.0.0.1", args.port), Handler).serve_forever()
