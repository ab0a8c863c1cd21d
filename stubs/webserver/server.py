#!/usr/bin/env python3
"""Stand-in for the remote-config web server (its message.php and the files it serves) that the
httpClient library (002_httpClient) talks to. The real server is not part of the project; this is
a small stdlib-only replacement that does the work on 127.0.0.1: it keeps groups (name and key),
their devices, the messages between the utility (UTIL) and each device, and the files attached to
them, all in a data folder (state.json and files/<id>/).

  serve  python3 server.py serve --port 59999 --data DIR
         POST /<Path>/message.php  modes GETDEV, LISTMSG, GETMSG, DELMSG, UPGRADE
         GET  /<Path>/files/<id>/<name>  a stored attachment
  seed   python3 server.py seed --data DIR --group NAME --key KEY --device NAME:SERIAL:MODEL:DESCRIPTION ...
         creates the group (or sets its key) and adds or replaces its devices
  post   python3 server.py post --data DIR --group NAME --serial SERIAL --file PATH [--title T] [--msg TEXT]
         a device -> UTIL message with the file attached, PENDING (fills that device's INBOX)

Replies are lines joined by "\\r\\n<BR>": first OK:<MODE>[,n] / ERROR:<MODE>,reason /
WARNING:<MODE>,reason, then records, each a line "S" and KEY=value lines. An attachment is
"stored:saveName:sizeHex:sumHex" (sum = 32-bit sum of the bytes); PATH is "files/<id>/".
"""
import argparse
import email.parser
import email.policy
import fcntl
import json
import os
import re
import shutil
import sys
import time
import urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

SEP = "\r\n<BR>"
BAD_GROUP = "Invalid group name or group key."


class Store:
    """state.json in the data folder, read and written under a lock file for each change."""

    def __init__(self, folder):
        self.folder = os.path.abspath(folder)
        os.makedirs(os.path.join(self.folder, "files"), exist_ok=True)
        self.path = os.path.join(self.folder, "state.json")

    def __enter__(self):
        self.lock = open(os.path.join(self.folder, ".lock"), "w")
        fcntl.flock(self.lock, fcntl.LOCK_EX)
        if os.path.exists(self.path):
            with open(self.path, encoding="utf-8") as f:
                self.state = json.load(f)
        else:
            self.state = {"next_id": 1, "groups": {}}
        return self

    def __exit__(self, *exc):
        if exc[0] is None:
            tmp = self.path + ".tmp"
            with open(tmp, "w", encoding="utf-8") as f:
                json.dump(self.state, f, indent=1)
            os.replace(tmp, self.path)
        self.lock.close()

    def add_message(self, group, source, destination, title, msg, files):
        """files: (name, bytes) pairs, stored under files/<id>/ as <n>_<name>."""
        mid = self.state["next_id"]
        self.state["next_id"] = mid + 1
        folder = os.path.join(self.folder, "files", str(mid))
        os.makedirs(folder, exist_ok=True)
        attach = []
        for n, (name, data) in enumerate(files, 1):
            save = re.sub(r"[^A-Za-z0-9._-]", "_", os.path.basename(name)) or "file"
            stored = "%d_%s" % (n, save)
            with open(os.path.join(folder, stored), "wb") as f:
                f.write(data)
            attach.append("%s:%s:%X:%X" % (stored, save, len(data), sum(data) & 0xFFFFFFFF))
        now = time.strftime("%Y-%m-%d %H:%M:%S")
        group["messages"].append({
            "ID": str(mid), "SOURCE": source, "DESTINATION": destination, "TITLE": title,
            "ATTACH": ",".join(attach), "PATH": "files/%d/" % mid, "MSG": " ".join(msg.split()),
            "STATUS": "PENDING", "CREATE": now, "LASTUPDATE": now})
        return mid

    def delete_message(self, group, mid):
        for m in list(group["messages"]):
            if m["ID"] == mid:
                group["messages"].remove(m)
                shutil.rmtree(os.path.join(self.folder, "files", mid), ignore_errors=True)
                return 1
        return 0


def reply(first, records=(), keys=()):
    lines = [first]
    for r in records:
        lines.append("S")
        lines += ["%s=%s" % (k, r[k]) for k in keys]
    return SEP.join(lines)


DEV_KEYS = ("NAME", "SERIAL", "MODEL", "DESCRIPTION")
MSG_KEYS = ("ID", "SOURCE", "DESTINATION", "TITLE", "ATTACH", "PATH", "MSG", "STATUS", "CREATE", "LASTUPDATE")


def devices_of(group, model, serial):
    return [d for d in group["devices"]
            if (not model or d["MODEL"].upper() == model.upper()) and (not serial or d["SERIAL"] == serial)]


def handle(store, f, files):
    """One message.php request: f holds the form fields, files the uploaded (name, bytes)."""
    mode = f.get("mode", "").upper()
    group = store.state["groups"].get(f.get("GroupName", ""))
    if group is None or group["key"] != f.get("GroupKey", ""):
        return "ERROR:%s,%s" % (mode, BAD_GROUP)
    if mode == "GETDEV":
        devs = devices_of(group, f.get("DeviceModel", ""), f.get("SerialNumber", ""))
        return reply("OK:GETDEV,%d" % len(devs), devs, DEV_KEYS)
    if mode == "LISTMSG":
        serials = {d["SERIAL"] for d in devices_of(group, f.get("DeviceModel", ""), f.get("SerialNumber", ""))}
        msgs = [m for m in group["messages"] if (m["SOURCE"] in serials or m["DESTINATION"] in serials)
                and f.get("MessageID", "") in ("", m["ID"])]
        return reply("OK:LISTMSG,%d" % len(msgs), msgs, MSG_KEYS)
    if mode == "GETMSG":
        source = f.get("Source", "")
        if not devices_of(group, "", source) or not source:
            return "ERROR:GETMSG,Unknown device."
        pending = [m for m in group["messages"]
                   if m["SOURCE"] == source and m["DESTINATION"] == "UTIL" and m["STATUS"] == "PENDING"]
        if not pending:
            return "OK:GETMSG,0"
        m = pending[0]
        m["STATUS"] = "SENT"
        m["LASTUPDATE"] = time.strftime("%Y-%m-%d %H:%M:%S")
        one = dict(m, ATTACH=m["ATTACH"].split(",")[0])
        return SEP.join(["OK:GETMSG,1"] + ["%s=%s" % (k, one[k]) for k in ("SOURCE", "TITLE", "ATTACH", "PATH", "MSG")])
    if mode == "DELMSG":
        ids = [i for i in f.get("MessageID", "").split(",") if i]
        return "OK:DELMSG,%d" % sum(store.delete_message(group, i) for i in ids)
    if mode == "UPGRADE":
        serial = f.get("SerialNumber", "")
        if not serial or not devices_of(group, "", serial):
            return "ERROR:UPGRADE,Unknown device."
        if not files:
            return "ERROR:UPGRADE,No file."
        if any(m["DESTINATION"] == serial and m["SOURCE"] == "UTIL" and m["STATUS"] == "PENDING"
               for m in group["messages"]):
            return "WARNING:UPGRADE,There is a pending message for this device." + SEP + "OK:UPGRADE"
        return "OK:UPGRADE,%d" % store.add_message(group, "UTIL", serial, "UPGRADE", "", files)
    return "ERROR:%s,Unknown mode." % mode


def parse_body(content_type, body):
    if content_type.startswith("multipart/form-data"):
        msg = email.parser.BytesParser(policy=email.policy.HTTP).parsebytes(
            b"Content-Type: " + content_type.encode() + b"\r\n\r\n" + body)
        fields, files = {}, []
        for part in msg.iter_parts():
            name = part.get_param("name", header="content-disposition")
            filename = part.get_filename()
            data = part.get_payload(decode=True) or b""
            if filename is not None:
                files.append((filename, data))
            else:
                fields[name] = data.decode("utf-8")
        return fields, files
    return {k: v[0] for k, v in urllib.parse.parse_qs(body.decode("utf-8"), keep_blank_values=True).items()}, []


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.1"  # keep-alive, and answers "Expect: 100-continue"

    def send(self, code, data, ctype="text/html; charset=utf-8"):
        self.send_response(code)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        if not urllib.parse.urlparse(self.path).path.endswith("/message.php"):
            return self.send(404, b"Not Found")
        fields, files = parse_body(self.headers.get("Content-Type", ""), body)
        with Store(self.server.data) as store:
            text = handle(store, fields, files)
        self.send(200, text.encode("utf-8"))

    def do_GET(self):
        m = re.search(r"/files/(\d+)/([^/]+)$", urllib.parse.unquote(urllib.parse.urlparse(self.path).path))
        name = m and os.path.join(self.server.data, "files", m.group(1), m.group(2))
        if not name or m.group(2).startswith(".") or not os.path.isfile(name):
            return self.send(404, b"Not Found")
        with open(name, "rb") as f:
            self.send(200, f.read(), "application/octet-stream")


def main():
    ap = argparse.ArgumentParser(description=__doc__.split("\n\n")[0])
    sub = ap.add_subparsers(dest="cmd", required=True)
    s = sub.add_parser("serve")
    s.add_argument("--port", type=int, default=59999)
    s.add_argument("--data", required=True)
    s = sub.add_parser("seed")
    s.add_argument("--data", required=True)
    s.add_argument("--group", required=True)
    s.add_argument("--key", required=True)
    s.add_argument("--device", action="append", default=[], help="NAME:SERIAL:MODEL:DESCRIPTION")
    s = sub.add_parser("post")
    s.add_argument("--data", required=True)
    s.add_argument("--group", required=True)
    s.add_argument("--serial", required=True)
    s.add_argument("--file", action="append", required=True)
    s.add_argument("--title", default="DATA")
    s.add_argument("--msg", default="")
    a = ap.parse_args()
    if a.cmd == "serve":
        server = ThreadingHTTPServer(("127.0.0.1", a.port), Handler)
        server.data = Store(a.data).folder
        print("listening on 127.0.0.1:%d" % server.server_address[1], flush=True)
        server.serve_forever()
    with Store(a.data) as store:
        if a.cmd == "seed":
            group = store.state["groups"].setdefault(a.group, {"key": a.key, "devices": [], "messages": []})
            group["key"] = a.key
            for spec in a.device:
                name, serial, model, desc = (spec.split(":", 3) + ["", "", ""])[:4]
                group["devices"] = [d for d in group["devices"] if d["SERIAL"] != serial]
                group["devices"].append({"NAME": name, "SERIAL": serial, "MODEL": model, "DESCRIPTION": desc})
            print("group %s: %d device(s)" % (a.group, len(group["devices"])))
        else:
            group = store.state["groups"].get(a.group)
            if group is None or not devices_of(group, "", a.serial):
                sys.exit("unknown group or device")
            files = []
            for path in a.file:
                with open(path, "rb") as f:
                    files.append((path, f.read()))
            print("message %d" % store.add_message(group, a.serial, "UTIL", a.title, a.msg, files))


if __name__ == "__main__":
    main()
