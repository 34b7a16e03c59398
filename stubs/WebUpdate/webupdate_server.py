#!/usr/bin/env python3
# Stand-in for 005_FanSelector's web update service (clsWU), bound to 127.0.0.1.
# Serves the files under FOLDER/<profile>/ (profiles are the parts of the profile key split at ";"):
#   GET /?profile=KEY&since=yyyyMMddHHmmss -> one "profile/relative/path" a line, for each file
#                                             changed after `since`
#   GET /files/<profile>/<relative path>   -> the file
# Usage: webupdate_server.py FOLDER [PORT]   (port 8765 by default)
import os, sys, time, urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

folder = os.path.abspath(sys.argv[1])
port = int(sys.argv[2]) if len(sys.argv) > 2 else 8765


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urllib.parse.urlsplit(self.path)
        if url.path.startswith("/files/"):
            path = os.path.abspath(os.path.join(folder, urllib.parse.unquote(url.path[len("/files/"):])))
            if not path.startswith(folder + os.sep) or not os.path.isfile(path):
                return self.send_error(404)
            with open(path, "rb") as f:
                return self.reply(f.read(), "application/octet-stream")
        query = urllib.parse.parse_qs(url.query)
        since = time.mktime(time.strptime(query.get("since", ["20000101000000"])[0], "%Y%m%d%H%M%S"))
        lines = []
        for profile in query.get("profile", [""])[0].split(";"):
            root = os.path.join(folder, profile)
            if not profile or not os.path.isdir(root):
                continue
            for directory, _, files in os.walk(root):
                for name in sorted(files):
                    path = os.path.join(directory, name)
                    if os.path.getmtime(path) > since:
                        lines.append(profile + "/" + os.path.relpath(path, root).replace(os.sep, "/"))
        self.reply("\n".join(lines).encode("utf-8"), "text/plain; charset=utf-8")

    def reply(self, body, kind):
        self.send_response(200)
        self.send_header("Content-Type", kind)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


server = ThreadingHTTPServer(("127.0.0.1", port), Handler)
print("web update stand-in on http://127.0.0.1:%d/ serving %s" % (port, folder), flush=True)
server.serve_forever()
