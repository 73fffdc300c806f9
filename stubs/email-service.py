#!/usr/bin/env python3
# Stand-in for the maker's e-mail registration service, which is not rebuilt. It listens on this
# machine (port 8731, as My.Settings.Email_URL says), adds each posted address to emails.txt
# beside it and answers OK; any other page it answers empty, for the stand-in addresses of
# AGENDASIC_URL and CALRAVAN_URL.
import os, urllib.parse
from http.server import BaseHTTPRequestHandler, HTTPServer

RECORD = os.path.join(os.path.dirname(os.path.abspath(__file__)), "emails.txt")


class Service(BaseHTTPRequestHandler):
    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0))).decode()
        with open(RECORD, "a") as record:
            record.write(urllib.parse.parse_qs(body).get("email", [""])[0] + "\n")
        self.answer(b"OK")

    def do_GET(self):
        self.answer(b"")

    def answer(self, text):
        self.send_response(200)
        self.send_header("Content-Length", str(len(text)))
        self.end_headers()
        self.wfile.write(text)


HTTPServer(("localhost", 8731), Service).serve_forever()
