#!/usr/bin/env python3
"""Stand-in for the maker's notification web service (the address the program reads from the system
parameter URL_API), which GarviLin.UniLibrary.PushNotification calls:
  POST /Account/LoginToken      {"UserName": ..., "UserPassword": ...} -> the token, as plain text
  POST /Push/SendNotification   Bearer token; a JSON list of notifications (NotificationModel)
  POST /TinNhan/SendMany        Bearer token; a JSON list of messages (Entity.Message)
  POST any other path           a JSON body (PushNotification.SendNotification posts to the address it is given)
It keeps every request it receives, accepted or not, as one JSON line in its store file, and serves them back:
  GET  /received                all of them as a JSON list (?path=/TinNhan/SendMany keeps one path)
Usage: python3 notification_service.py PORT [--store FILE] [--user NAME] [--password WORD]
It listens on 127.0.0.1:PORT. The store is notification_received.jsonl in the working folder by default;
the account defaults to the one the code sends (YOUR_API_USER / YOUR_API_PASSWORD).
"""
import argparse
import datetime
import json
import secrets
import threading
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import urlsplit, parse_qs

LOCK = threading.Lock()


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"  # answers "Expect: 100-continue" at once, as .NET's WebClient asks for it

    def log_message(self, fmt, *args):
        pass

    def reply(self, status, body, content_type="application/json; charset=utf-8"):
        data = body.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", content_type)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def read_body(self):
        n = int(self.headers.get("Content-Length") or 0)
        raw = self.rfile.read(n) if n > 0 else b""
        text = raw.decode("utf-8-sig", errors="replace")
        try:
            return json.loads(text) if text.strip() else None
        except ValueError:
            return text

    def keep(self, path, accepted, body, note=""):
        entry = {"time": datetime.datetime.now().isoformat(timespec="seconds"), "path": path,
                 "accepted": accepted, "note": note, "body": body}
        with LOCK:
            with open(self.server.store, "a", encoding="utf-8") as f:
                f.write(json.dumps(entry, ensure_ascii=False) + "\n")

    def do_GET(self):
        url = urlsplit(self.path)
        if url.path != "/received":
            return self.reply(404, json.dumps({"message": "Không có địa chỉ " + url.path}, ensure_ascii=False))
        wanted = parse_qs(url.query).get("path", [None])[0]
        entries = []
        with LOCK:
            try:
                with open(self.server.store, encoding="utf-8") as f:
                    entries = [json.loads(line) for line in f if line.strip()]
            except FileNotFoundError:
                pass
        if wanted:
            entries = [e for e in entries if e["path"].lower() == wanted.lower()]
        self.reply(200, json.dumps(entries, ensure_ascii=False))

    def do_POST(self):
        path = urlsplit(self.path).path
        body = self.read_body()
        if path.lower() == "/account/logintoken":
            ok = isinstance(body, dict) and body.get("UserName") == self.server.user \
                and body.get("UserPassword") == self.server.password
            self.keep(path, ok, {"UserName": body.get("UserName") if isinstance(body, dict) else None})
            if not ok:
                return self.reply(401, "Sai tên đăng nhập hoặc mật khẩu", "text/plain; charset=utf-8")
            token = secrets.token_hex(16)
            with LOCK:
                self.server.tokens.add(token)
            return self.reply(200, token, "text/plain; charset=utf-8")
        if path.lower() in ("/push/sendnotification", "/tinnhan/sendmany"):
            auth = self.headers.get("Authorization") or ""
            token = auth[7:].strip() if auth.lower().startswith("bearer ") else ""
            with LOCK:
                known = token in self.server.tokens
            if not known:
                self.keep(path, False, body, "token không hợp lệ")
                return self.reply(401, json.dumps({"success": False, "message": "Token không hợp lệ"}, ensure_ascii=False))
            if not isinstance(body, list):
                self.keep(path, False, body, "nội dung không phải danh sách")
                return self.reply(400, json.dumps({"success": False, "message": "Dữ liệu gửi lên phải là một danh sách"}, ensure_ascii=False))
            self.keep(path, True, body)
            return self.reply(200, json.dumps({"success": True, "count": len(body)}))
        # PushNotification.SendNotification posts its JSON to the address it is given.
        self.keep(path, True, body)
        self.reply(200, json.dumps({"success": True, "path": path}))

    do_post = do_POST  # the code asks for the method in lower case ("post")
    do_get = do_GET


def main():
    p = argparse.ArgumentParser(description="Stand-in for the notification web service (URL_API).")
    p.add_argument("port", type=int)
    p.add_argument("--store", default="notification_received.jsonl")
    p.add_argument("--user", default="YOUR_API_USER")
    p.add_argument("--password", default="YOUR_API_PASSWORD")
    a = p.parse_args()
    server = ThreadingHTTPServer(("127.0.0.1", a.port), Handler)
    server.store, server.user, server.password, server.tokens = a.store, a.user, a.password, set()
    print(f"Notification stand-in on http://127.0.0.1:{a.port}, store {a.store}", flush=True)
    try:
        server.serve_forever()
    except KeyboardInterrupt:
        pass


if __name__ == "__main__":
    main()
