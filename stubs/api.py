#!/usr/bin/env python3
"""Stand-in for the provider's web API: login.php, membership.php, serverlist.php, version_dns.txt
and geo.php, on 127.0.0.1 at the port given as its one argument, with its data in api-data.json.
membership.php answers every account unpaid; only a test's own POST to /test/paid (username, days)
marks one paid, in memory. A POST to /test/version (version) publishes a newer version."""
import json
import os
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlparse

with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "api-data.json")) as data_file:
    data = json.load(data_file)
paid = {}
published = {"version": data["version"]}


class Api(BaseHTTPRequestHandler):
    def reply(self, body):
        body = (body if isinstance(body, str) else json.dumps(body)).encode()
        self.send_response(200)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_GET(self):
        url = urlparse(self.path)
        if url.path == "/serverlist.php":
            self.reply(data["servers"])
        elif url.path == "/version_dns.txt":
            self.reply(published["version"])
        elif url.path == "/geo.php" and parse_qs(url.query).get("key"):
            address = self.client_address[0]
            self.reply("|".join([address] + data["geo"].get(address, ["", ""])))
        else:
            self.send_error(404)

    def do_POST(self):
        length = int(self.headers.get("Content-Length", 0))
        form = {key: values[0] for key, values in parse_qs(self.rfile.read(length).decode()).items()}
        account = data["accounts"].get(form.get("username"))
        signed_in = account is not None and account["password"] == form.get("password")
        path = urlparse(self.path).path
        if path == "/login.php":
            self.reply({"data": {"status": "1" if signed_in else "0"}})
        elif path == "/membership.php":
            days = paid.get(form.get("username"), 0) if signed_in else 0
            plan = account["plan"] if signed_in else ""
            self.reply({"data": {"membership": plan, "daysleft": "%d Days" % days, "isvalid": days > 0}})
        elif path == "/test/paid":
            paid[form["username"]] = int(form["days"])
            self.reply("ok")
        elif path == "/test/version":
            published["version"] = form["version"]
            self.reply("ok")
        else:
            self.send_error(404)

    def log_message(self, *args):
        pass


ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Api).serve_forever()
