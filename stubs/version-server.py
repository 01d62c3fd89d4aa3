#!/usr/bin/env python3
"""Stand-in for the program's version server, which cannot be reached here.

Listens on 127.0.0.1 at the port given (start.sh points http_proxy at it), answers a GET of the
path of the address in src/VersionCheck.vb with the text of version.txt beside this file, and
404 for anything else."""
import http.server
import os
import sys
import urllib.parse

VERSION_FILE = os.path.join(os.path.dirname(os.path.abspath(__file__)), "version.txt")


class Handler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        # Through a proxy the request names the whole address; only its path counts here.
        if urllib.parse.urlsplit(self.path).path != "/crawlnotes/version.txt":
            self.send_error(404)
            return
        with open(VERSION_FILE, "rb") as f:
            body = f.read().strip()
        self.send_response(200)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


http.server.HTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
