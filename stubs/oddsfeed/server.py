#!/usr/bin/env python3
"""Stands in for the odds feed at www.oddsfeed.example, which can't be reached from here.

A small HTTP server on 127.0.0.1 that serves the files of one folder by the request's URL path.
The program reaches it as its http proxy (http_proxy=http://127.0.0.1:PORT), so the request line
holds the absolute URL (GET http://www.oddsfeed.example/PpmData/... HTTP/1.1); only its path is
used. It makes up nothing: a missing file gives 404.

    python3 stubs/oddsfeed/server.py FOLDER [PORT]

PORT 0 or none takes a free port; the first line written to stdout is the port number.
"""
import http.server
import os
import sys
import urllib.parse


class FeedHandler(http.server.BaseHTTPRequestHandler):
    def do_GET(self):
        path = urllib.parse.unquote(urllib.parse.urlsplit(self.path).path)
        file = os.path.realpath(os.path.join(self.server.folder, path.lstrip("/")))
        if not file.startswith(self.server.folder + os.sep) or not os.path.isfile(file):
            self.send_error(404)
            return
        with open(file, "rb") as feed:
            body = feed.read()
        self.send_response(200)
        self.send_header("Content-Type", "application/octet-stream")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, format, *args):
        sys.stderr.write("oddsfeed: " + format % args + "\n")


def main():
    server = http.server.ThreadingHTTPServer(("127.0.0.1", int(sys.argv[2]) if len(sys.argv) > 2 else 0), FeedHandler)
    server.folder = os.path.realpath(sys.argv[1])
    print(server.server_address[1], flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
