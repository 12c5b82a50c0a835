#!/usr/bin/env python3
"""Stand-in for the update server.

GET /version.txt answers the version it was started with; GET /setup.exe serves the setup file it
was started with. Any other path is 404.

    update_standin.py --port 8083 --version 2.6.0.0 --setup setup.exe
"""
import argparse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer


class Handler(BaseHTTPRequestHandler):
    version = ""
    setup_file = ""

    def do_GET(self):
        path = self.path.split("?", 1)[0]
        if path.endswith("/version.txt"):
            body, kind = self.version.encode(), "text/plain"
        elif path.endswith("/setup.exe"):
            with open(self.setup_file, "rb") as f:
                body, kind = f.read(), "application/octet-stream"
        else:
            return self.send_error(404)
        self.send_response(200)
        self.send_header("Content-Type", kind)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, format, *args):
        print("update " + format % args, flush=True)


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--port", type=int, default=8083)
    parser.add_argument("--version", required=True)
    parser.add_argument("--setup", required=True)
    args = parser.parse_args()
    Handler.version, Handler.setup_file = args.version, args.setup
    print("update stand-in on http://localhost:%d, version %s" % (args.port, args.version), flush=True)
    ThreadingHTTPServer(("127.0.0.1", args.port), Handler).serve_forever()


if __name__ == "__main__":
    main()
