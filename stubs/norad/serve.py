#!/usr/bin/env python3
# Stand-in for the NORAD element server that frmSatellite's "Update" downloads from: serves the
# catalogue files of elements/ over HTTP on this machine. The program reaches it as its proxy
# (http_proxy=http://127.0.0.1:PORT), so every request, whatever its host, is answered with the
# file of the same name. Usage: python3 stubs/norad/serve.py [PORT]   (default 8642)
import functools, http.server, os, sys

class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        return os.path.join(self.directory, os.path.basename(path.split('?')[0]))

folder = os.path.join(os.path.dirname(os.path.abspath(__file__)), 'elements')
port = int(sys.argv[1]) if len(sys.argv) > 1 else 8642
http.server.ThreadingHTTPServer(('127.0.0.1', port), functools.partial(Handler, directory=folder)).serve_forever()
