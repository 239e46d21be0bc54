#!/usr/bin/env python3
"""STAND-IN, not part of the product: the update server that the update checker asks.

It listens on 127.0.0.1 and serves the files of one folder. The checker keeps asking
http://updates.example/downloads/...; with its http_proxy set to this server, those requests
arrive here in proxy form ("GET http://updates.example/downloads/Update_CYYJ.dat") and are
answered with the file of that name from the folder.

    python3 stubs/update_server.py PORT [FOLDER]      (FOLDER: stubs/updates by default)
"""
import functools, http.server, os, sys, urllib.parse


class Handler(http.server.SimpleHTTPRequestHandler):
    def translate_path(self, path):
        name = urllib.parse.unquote(urllib.parse.urlsplit(path).path).rsplit("/", 1)[-1]
        return os.path.join(self.directory, name)


folder = sys.argv[2] if len(sys.argv) > 2 else os.path.join(os.path.dirname(os.path.abspath(__file__)), "updates")
server = http.server.ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), functools.partial(Handler, directory=folder))
server.serve_forever()
