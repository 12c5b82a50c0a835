#!/usr/bin/env python3
"""Stand-in for the licence server: it always refuses, whatever it is asked.

Every GET answers {"valid": false, "demo_active": 0, "status": "..."} for the computer ID it was
asked about.

    license_standin.py --port 8082
"""
import argparse, json
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlparse


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        computer_id = parse_qs(urlparse(self.path).query).get("computerid", [""])[0]
        body = json.dumps({"valid": False, "demo_active": 0,
                           "status": "Keine gültige Lizenz für Auth-Code %s." % computer_id}).encode()
        self.send_response(200)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, format, *args):
        print("license " + format % args, flush=True)


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--port", type=int, default=8082)
    args = parser.parse_args()
    print("licence stand-in on http://localhost:%d" % args.port, flush=True)
    ThreadingHTTPServer(("127.0.0.1", args.port), Handler).serve_forever()


if __name__ == "__main__":
    main()
