#!/usr/bin/env python3
# Stands in for the Analytics service (extracts and reports ordered by a manager), which cannot
# be reached from here. It serves, on 127.0.0.1, the HTTP/JSON calls of 006's AnalyticsAPI client
# over the requests held in a JSON file:
#   {"account": {"email": "...", "id": "..."},
#    "requests": [{"code": "7", "type": "egrul", "status": 1, "inn": "...", "ogrn": "...",
#                  "name": "...", "date_start": "2024-01-31", "access": 0,
#                  "email": "...", "result": "<html>…</html>"}]}
# A request is "awaiting" until its result has been taken once.
# GET /request/egrul/?inn=..&ogrn=.. (005's ExtractFromEGRUL) answers the result page of the egrul
# request with that INN or OGRN, or "false".
# Usage: analytics_server.py DATA.json PORT
import json, sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import urlparse, parse_qs

FIELDS = ("code", "type", "status", "inn", "ogrn", "name", "date_start", "access")
data = json.load(open(sys.argv[1], encoding="utf-8"))
taken = set()


def public(r, codes_only=False):
    return {"code": r["code"]} if codes_only else {k: r.get(k) for k in FIELDS}


def listing(email, access, codes_only=False):
    rows = [r for r in data["requests"] if r.get("email") == email
            and (access != "awaiting" or r["code"] not in taken)]
    return {"id": data["account"]["id"], "requests": [public(r, codes_only) for r in rows]}


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlparse(self.path)
        q = {k: v[0] for k, v in parse_qs(url.query).items()}
        if url.path.rstrip("/") == "/request/egrul":
            found = [r for r in data["requests"] if r.get("type") == "egrul" and r.get("result") and
                     ((q.get("inn") and r.get("inn") == q["inn"]) or (q.get("ogrn") and r.get("ogrn") == q["ogrn"]))]
            raw = (found[0]["result"] if found else "false").encode("utf-8")
            self.send_response(200)
            self.send_header("Content-Type", "text/html; charset=utf-8")
            self.send_header("Content-Length", str(len(raw)))
            self.end_headers()
            self.wfile.write(raw)
            return
        parts = [p for p in url.path.split("/") if p][1:]  # after "api"
        body, code = None, 200
        if parts == ["account"]:
            body = {"email": data["account"]["email"]}
        elif parts == ["requests"]:
            body = listing(q.get("email"), q.get("access"))
        elif parts == ["requests", "codes"]:
            body = listing(q.get("email"), q.get("access"), True)
        elif len(parts) in (2, 3) and parts[0] == "requests":
            found = [r for r in data["requests"] if r["code"] == parts[1]]
            if len(parts) == 2:
                found = [r for r in found if r.get("email") == q.get("email")]
                body = {"id": data["account"]["id"], "requests": [public(r) for r in found]}
            elif parts[2] == "result" and q.get("id") == data["account"]["id"] and found \
                    and found[0].get("result") is not None:
                taken.add(parts[1])
                body = {"status": True, "data": {"message": found[0]["result"]}}
            else:
                body = {"status": False, "data": None}
        else:
            code, body = 404, {"error": "not found"}
        raw = json.dumps(body, ensure_ascii=False).encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(raw)))
        self.end_headers()
        self.wfile.write(raw)

    def log_message(self, *args):
        pass


HTTPServer(("127.0.0.1", int(sys.argv[2])), Handler).serve_forever()
