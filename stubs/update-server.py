#!/usr/bin/env python3
"""Stand-in for the update host, which cannot be had here (python3's standard library only).

It answers what LookForUpdates and InstallUpdates ask of it, reached through an HTTP proxy
setting (http_proxy=http://127.0.0.1:PORT) since the program keeps its own URL:
  .../downloads/PatientEstimator.php?...&action=PatientEstimatorCheckVersion
      -> <Version>N</Version><RTF>release notes</RTF>
  .../downloads/PEInstall.exe -> the installer file's bytes
Anything else is 404.

Usage: update-server.py PORT VERSION NOTES.rtf INSTALLER
"""
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit

port, version, notes_file, installer_file = int(sys.argv[1]), sys.argv[2], sys.argv[3], sys.argv[4]


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        if url.path == "/downloads/PatientEstimator.php" and \
                parse_qs(url.query).get("action") == ["PatientEstimatorCheckVersion"]:
            with open(notes_file, encoding="utf-8") as f:
                body = ("<Version>%s</Version><RTF>%s</RTF>" % (version, f.read())).encode("utf-8")
        elif url.path == "/downloads/PEInstall.exe":
            with open(installer_file, "rb") as f:
                body = f.read()
        else:
            self.send_error(404)
            return
        self.send_response(200)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()
