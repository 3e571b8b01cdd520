#!/usr/bin/env python3
"""Stand-in for the analytics service's EGRUL extract (GET /request/egrul/?inn=..&ogrn=..&token=..).

Answers on 127.0.0.1 from the small register in register.json: the extract of the organisation
whose INN or OGRN matches, as an HTML page, or "false" when none matches. Prints the port it
listens on (argument 1, 0 = any free port) and serves until killed."""
import html, json, os, sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import urlparse, parse_qs

REGISTER = json.load(open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "register.json"), encoding="utf-8"))


def extract(org):
    rows = "".join("<tr><td>%s</td><td>%s</td></tr>" % (html.escape(k), html.escape(v)) for k, v in org.items())
    return "<html><head><meta charset=\"utf-8\"><title>Выписка из ЕГРЮЛ</title></head><body>" \
           "<h1>Выписка из ЕГРЮЛ</h1><table>%s</table></body></html>" % rows


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlparse(self.path)
        if url.path.rstrip("/") != "/request/egrul":
            self.send_error(404)
            return
        q = {k: v[0] for k, v in parse_qs(url.query).items()}
        found = [o for o in REGISTER if (q.get("inn") and o["ИНН"] == q["inn"]) or (q.get("ogrn") and o["ОГРН"] == q["ogrn"])]
        body = (extract(found[0]) if found else "false").encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/html; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, *args):
        pass


server = HTTPServer(("127.0.0.1", int(sys.argv[1]) if len(sys.argv) > 1 else 0), Handler)
print(server.server_port, flush=True)
server.serve_forever()
