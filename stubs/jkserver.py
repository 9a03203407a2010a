#!/usr/bin/env python3
"""Stand-in for the server that prironex asks about failed interfaces.

Usage: jkserver.py PORT FILE. Binds 127.0.0.1:PORT. The failed interfaces live in FILE,
one a line, read afresh on each sxjkinfo; the one handling them is kept in memory.
Replies are UTF-8 URL-encoded text."""
import sys
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, quote, urlsplit

port, path = int(sys.argv[1]), sys.argv[2]
handler = {'name': None}


def sxjkinfo(query):
    with open(path, 'a+', encoding='utf-8') as f:
        f.seek(0)
        return '#'.join(line.strip() for line in f if line.strip())


def sxjkdele(query):
    open(path, 'w').close()
    return 'ok'


def zhibanren(query):
    handler['name'] = query['c'][0]
    return 'ok'


def bianjizhiban(query):
    handler['name'] = None
    return 'ok'


def whozhiban(query):
    return handler['name'] or 'false'


ACTIONS = {f.__name__: f for f in (sxjkinfo, sxjkdele, zhibanren, bianjizhiban, whozhiban)}


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        query = parse_qs(urlsplit(self.path).query)
        action = ACTIONS.get(query.get('action', [''])[0])
        if action is None:
            self.send_error(404)
            return
        body = quote(action(query), safe='').encode('ascii')
        self.send_response(200)
        self.send_header('Content-Type', 'text/plain')
        self.send_header('Content-Length', str(len(body)))
        self.end_headers()
        self.wfile.write(body)


ThreadingHTTPServer(('127.0.0.1', port), Handler).serve_forever()
