#!/usr/bin/env python3
# Stand-in for the three web services the financial-analysis parts (001/002) call:
#   - the Rosstat stats gateway (ApiController):  GET /api.php?action=rosstat&inn=…&auth_token=…
#                                                  GET /api.php?action=rosstat-averages&okved=…&inn=…&auth_token=…
#   - the counterparty loader (GartaroLoader):     GET /objects?inn=…
#   - the requests server (RequestsFacade):        POST /request?type=egrul|rosstat  (body: JSON {"inn": …})
# It answers from the companies in fa_data.json beside it, on 127.0.0.1.
# Usage: python3 stubs/fa_servers.py PORT [PARENT_PID]  (with a parent pid it stops when that process ends);
# it prints "ready" once it listens.
import json, os, sys, threading, time
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import urlparse, parse_qs

with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "fa_data.json"), encoding="utf-8") as f:
    COMPANIES = {c["inn"]: c for c in json.load(f)["companies"]}


def card(c):
    return {k: c.get(k) for k in ("inn", "name", "ogrn", "address", "okved")}


def averages(okved):
    # mean of each line over the latest statement of every company with that OKVED
    rows = [c["balances"][-1]["Values"] for c in COMPANIES.values() if c.get("okved") == okved and c.get("balances")]
    keys = sorted({k for r in rows for k in r})
    return {"okved": okved, "count": len(rows), "values": {k: sum(r.get(k, 0) for r in rows) / len(rows) for k in keys}}


class Handler(BaseHTTPRequestHandler):
    def reply(self, code, obj):
        body = json.dumps(obj, ensure_ascii=False).encode("utf-8")
        self.send_response(code)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_GET(self):
        url = urlparse(self.path)
        q = {k: v[0] for k, v in parse_qs(url.query).items()}
        c = COMPANIES.get(q.get("inn", ""))
        if url.path == "/api.php":
            if not q.get("auth_token"):
                return self.reply(403, {"error": "auth_token required"})
            if q.get("action") == "rosstat":
                return self.reply(200, {"inn": q.get("inn"), "balances": c["balances"] if c else []})
            if q.get("action") == "rosstat-averages":
                return self.reply(200, dict(averages(q.get("okved", "")), inn=q.get("inn")))
            return self.reply(400, {"error": "unknown action"})
        if url.path == "/objects":
            if not c:
                return self.reply(200, {"items": [], "messages": []})
            items = c.get("objects", [])
            msgs = [{"Title": "Найдены связанные объекты: %d" % len(items), "Date": "", "Description": "(загрузчик контрагентов)"}] if items else []
            return self.reply(200, {"items": items, "messages": msgs})
        self.reply(404, {"error": "not found"})

    def do_POST(self):
        url = urlparse(self.path)
        length = int(self.headers.get("Content-Length", 0))
        params = json.loads(self.rfile.read(length).decode("utf-8") or "{}")
        kind = parse_qs(url.query).get("type", [""])[0]
        c = COMPANIES.get(params.get("inn", ""))
        if url.path != "/request":
            return self.reply(404, {"error": "not found"})
        if kind == "egrul":
            return self.reply(200, card(c) if c else {"error": "not found"})
        if kind == "rosstat":
            return self.reply(200, {"inn": params.get("inn"), "balances": c["balances"] if c else []})
        self.reply(400, {"error": "unknown type"})

    def log_message(self, *args):
        pass


def watch(pid):
    while True:
        time.sleep(1)
        try:
            os.kill(pid, 0)
        except OSError:
            os._exit(0)


if __name__ == "__main__":
    if len(sys.argv) > 2:
        threading.Thread(target=watch, args=(int(sys.argv[2]),), daemon=True).start()
    for attempt in range(50):  # the port may still be held by a stand-in that is just ending
        try:
            server = HTTPServer(("127.0.0.1", int(sys.argv[1])), Handler)
            break
        except OSError:
            time.sleep(0.2)
    print("ready", flush=True)
    server.serve_forever()
