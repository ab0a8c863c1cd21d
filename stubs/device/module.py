#!/usr/bin/env python3
"""Stand-in for the data-logger module on the serial line (stubs/device).

The module itself can't be had here. This program plays it on a pseudo-terminal: it keeps the
master end, links the slave end to a stable path (--link) that the registry names as the port,
and answers what the program sends (shared/design/device-protocol.md): binary block reads and
writes, identifier, record and log downloads, the command PIDs, the text register protocol,
WS+BOOT and the AT commands of the modem check. Written blocks are stored and read back; the
clock, live values, totals, record and log pointers, records and log lines are computed.
It keeps a slave descriptor open itself, so the program may close and reopen the port.

Usage: python3 module.py --link PATH [--state FILE]      (stdlib only; start.sh runs it)
"""
import argparse
import datetime as dt
import heapq
import json
import math
import os
import pty
import select
import signal
import struct
import sys
import time
import tty

HEAD, TAIL = 0x23, 0x0D
READ, WRITE, ACK, NACK, RPL_READ = 0x91, 0x92, 0x93, 0x94, 0x95
RESET, SAVE, IDENT, DATA, MODEM, UPLOAD, LOG = 0x96, 0x97, 0x98, 0x99, 0x9B, 0x9D, 0x9E
SYNCS = {0x9A: "CREATE NEW TABLE", 0x9F: "CREATE NEW TABLE WITH BACKUP", 0xA0: "SYNC DATA, KEEP REMAINING",
         0xA1: "SYNC DATA", 0xA2: "USE OLD TABLE"}
SINGLE = {RESET, SAVE, MODEM, UPLOAD} | set(SYNCS)
LAST_BLOCK = 0x4B
CAPACITY = 100000            # record slots the module keeps
GAP = 0.3                    # pause between an ack and the text that follows it
LINE_GAP = 0.8               # pause between streamed status lines
DI_PERIOD = (3.0, 7.0)       # seconds per pulse on the simulated counter inputs


def u32(b, i=0):
    return struct.unpack_from(">I", b, i)[0]


def f32(b, i):
    return struct.unpack_from(">f", b, i)[0]


def text(b):
    return bytes(b).split(b"\0", 1)[0].decode("latin-1")


def pad(s, n):
    return s.encode("latin-1")[:n].ljust(n, b"\0")


def ucs2(s):
    return s.encode("utf-16-be").hex().upper()


def defaults():
    """Blocks as the module leaves the factory."""
    b = {n: bytearray(128) for n in range(1, LAST_BLOCK + 1)}
    b[1][0:44] = pad("DATA LOGGER", 32) + pad("V3.2", 8) + pad("0001", 4)
    # server: this machine's remote-config stand-in (stubs/webserver, port 59999, path "wis")
    b[2][0:40] = pad("localhost", 32) + bytes(4) + struct.pack(">HH", 59999, 0)
    b[2][40:44] = struct.pack(">I", 0x33)
    b[0x0A][0:32] = pad("LOGGER01", 32)
    b[0x0D][0:64] = pad("wis", 64)
    b[0x46][0:48] = pad("LOGGERS", 32) + pad("1234", 16)
    for k in range(7):      # record lists: start and stop on the list's own day
        b[0x14 + k][0:9] = bytes([0, k, 0, 0, 0, k, 23, 59, 59])
    for k in range(4):
        b[0x10 + k][4:20] = struct.pack(">ffff", 20.0, 4.0, 1.0, 0.0)
        # alarms off, filter 1 s: high at 18 (release 17), low at 6 (release 7), inside 4..20
        b[0x1E][22 * k:22 * k + 22] = bytes([0, 1, 1]) + struct.pack(">ff", 18.0, 17.0) + bytes([0, 0, 1]) + struct.pack(">ff", 6.0, 7.0)
        b[0x25 + k][0:30] = pad("Ai%d" % (k + 1), 16) + pad("mA", 12) + bytes([2, 1 if k < 2 else 0])
    for k in range(2):
        b[0x29 + k][0:34] = pad("Di%d" % (k + 1), 16) + pad("pulse", 12) + struct.pack(">f", 1.0) + bytes([0, 1])
    b[0x1C][0:11] = bytes([1]) + struct.pack(">HII", 100, 15, 0x33)     # upload mode 1 or 2
    b[0x1D][0:16] = struct.pack(">IIII", 0, 60, 60, 0x33)   # averaging: interval / count 1
    b[0x49][0:14] = bytes([0, 1, 0, 0, 0, 0, 0, 1, 0, 0, 0, 0, 0, 0])   # DI alarms: filter 1 s
    b[0x48][0:32] = pad("internet", 32)
    return b


class Module:
    def __init__(self, state_file):
        self.state_file = state_file
        now = time.time()
        self.blocks = defaults()
        self.regs = {}
        self.clock_offset = 0.0
        self.rec = {"rear": 0, "anchor_idx": 100, "anchor_host": now, "anchor_dev": now, "uploaded": 0}
        self.totals = [[0, now], [0, now]]
        self.log = {"base": 0, "start": 0, "entries": []}
        if state_file and os.path.exists(state_file):
            self.load()
        self.out = []           # heap of (due, seq, bytes)
        self.seq = 0
        self.busy_until = 0.0
        self.echo = True
        self.cfun = 1
        self.event("POWER ON")

    # ---- persistence -------------------------------------------------------------------
    def load(self):
        with open(self.state_file) as f:
            st = json.load(f)
        for k, v in st["blocks"].items():
            self.blocks[int(k)][:] = bytes.fromhex(v)
        self.regs = {int(k, 16): v for k, v in st["regs"].items()}
        self.clock_offset, self.rec, self.totals, self.log = st["clock_offset"], st["rec"], st["totals"], st["log"]

    def save(self):
        if not self.state_file:
            return
        st = {"blocks": {str(k): bytes(v).hex() for k, v in self.blocks.items()},
              "regs": {"%04X" % k: v for k, v in sorted(self.regs.items())},
              "clock_offset": self.clock_offset, "rec": self.rec, "totals": self.totals, "log": self.log}
        tmp = self.state_file + ".tmp"
        with open(tmp, "w") as f:
            json.dump(st, f)
        os.replace(tmp, self.state_file)

    # ---- computed values ---------------------------------------------------------------
    def dev_time(self, host_t=None):
        return (time.time() if host_t is None else host_t) + self.clock_offset

    def clock(self):
        return dt.datetime.fromtimestamp(self.dev_time())

    @staticmethod
    def stamp(dev_t):
        return dt.datetime.fromtimestamp(dev_t).strftime("%Y/%m/%d %H:%M:%S")

    def event(self, what):
        self.log["entries"].append([self.stamp(self.dev_time()), what])
        drop = len(self.log["entries"]) - 1000
        if drop > 0:
            del self.log["entries"][:drop]
            self.log["base"] += drop
            self.log["start"] = max(self.log["start"], self.log["base"])
        self.save()

    def log_end(self):
        return self.log["base"] + len(self.log["entries"])

    def interval(self):
        return u32(self.blocks[0x1D], 4) or 60

    def front(self):
        r = self.rec
        return r["anchor_idx"] + int((time.time() - r["anchor_host"]) // self.interval())

    def rear(self):
        return max(self.rec["rear"], self.front() - CAPACITY)

    def reanchor(self, idx=None):
        now = time.time()
        self.rec.update(anchor_idx=self.front() if idx is None else idx, anchor_host=now, anchor_dev=self.dev_time(now))

    def total(self, k, host_t=None):
        base, since = self.totals[k]
        t = time.time() if host_t is None else host_t
        return max(0, base + int((t - since) // DI_PERIOD[k]))

    def ai(self, k, dev_t):
        """Fraction of range (0..1) on analog input k at a device time: a slow wave per input."""
        return 0.5 + 0.4 * math.sin(2 * math.pi * dev_t / 3600 + 1.3 * k)

    def ai_value(self, k, dev_t):
        """Analog input k in its scale (MaxScale, MinScale); a scale of zero width counts as 0..1."""
        hi, lo = f32(self.blocks[0x10 + k], 4), f32(self.blocks[0x10 + k], 8)
        if hi == lo:
            hi, lo = 1.0, 0.0
        return lo + (hi - lo) * self.ai(k, dev_t)

    def di_value(self, k, host_t=None):
        """Total pulses on counter input k times its multiplier."""
        return self.total(k, host_t) * (f32(self.blocks[0x29 + k], 28) or 1.0)

    def csq(self):
        return 12 + int(8 * (0.5 + 0.5 * math.sin(time.time() / 300)))

    def block_data(self, blk, size):
        if blk == 0x0C:
            t = self.clock()
            return bytes([t.year - 2009, t.month, t.day, (t.weekday() + 1) % 7, t.hour, t.minute, t.second])[:size].ljust(size, b"\0")
        if blk == 0x2B:
            dev_t = self.dev_time()
            raw = [int(self.ai(k, dev_t) * 4095) for k in range(4)]
            val = [self.ai_value(k, dev_t) for k in range(4)]
            di = [self.di_value(k) for k in range(2)]
            d = struct.pack(">4H4f2f2I", *raw, *val, *di, self.front() - self.rear(), CAPACITY)
        elif blk == 0x2C:
            d = struct.pack(">II", self.rear(), self.front())
        elif blk == 0x45:
            d = struct.pack(">II", self.log["start"], self.log_end())
        else:
            d = bytes(self.blocks.get(blk, b""))
        return d[:size].ljust(size, b"\0")

    def reg_data(self, addr, n):
        mem = bytearray(self.regs.get(a, 0) for a in range(addr, addr + n))
        live = {0x128: struct.pack(">I", self.total(0)), 0x12C: struct.pack(">I", self.total(1)),
                0x150: struct.pack(">f", self.csq()),
                0x170: struct.pack(">f", self.di_value(0)), 0x174: struct.pack(">f", self.di_value(1))}
        for a, b in live.items():
            for j, x in enumerate(b):
                if addr <= a + j < addr + n:
                    mem[a + j - addr] = x
        return bytes(mem)

    def records(self, start, stop):
        """Header line, then one line per record slot in [start, stop)."""
        cols = []
        for k in range(4):
            b = self.blocks[0x25 + k]
            if b[29]:
                cols.append(("ai", k, "%s(%s)" % (text(b[0:16]), text(b[16:28])), b[28]))
        for k in range(2):
            b = self.blocks[0x29 + k]
            if b[33]:
                cols.append(("di", k, "%s(%s)" % (text(b[0:16]), text(b[16:28])), b[32]))
        lines = ["No,Date Time," + ",".join(c[2] for c in cols)]
        r, iv = self.rec, self.interval()
        for i in range(start, stop):
            dev_t = r["anchor_dev"] + (i - r["anchor_idx"]) * iv
            host_t = r["anchor_host"] + (i - r["anchor_idx"]) * iv
            vals = ["%.*f" % (min(point, 3), self.ai_value(k, dev_t) if kind == "ai" else self.di_value(k, host_t))
                    for kind, k, _, point in cols]
            lines.append(",".join([str(i), self.stamp(dev_t)] + vals))
        return "\r\n".join(lines) + "\r\n"

    # ---- output ------------------------------------------------------------------------
    def send(self, data, delay=0.0):
        if isinstance(data, str):
            data = data.encode("latin-1")
        self.seq += 1
        heapq.heappush(self.out, (time.monotonic() + delay, self.seq, data))

    def stream(self, lines, first=GAP, gap=LINE_GAP):
        """Status lines one at a time, each after a pause; the module is busy until the last."""
        for i, ln in enumerate(lines):
            self.send(ln + "\r\n", first + i * gap)
        self.busy_until = max(self.busy_until, time.monotonic() + first + (len(lines) - 1) * gap)

    def busy(self):
        return time.monotonic() < self.busy_until

    # ---- binary frames -----------------------------------------------------------------
    @staticmethod
    def frame_len(buf):
        """Length of the binary frame at the head of buf, or None while incomplete."""
        pid = buf[1]
        if pid == READ:
            n = 5
        elif pid == WRITE:
            if len(buf) < 4:
                return None
            size = buf[3]
            # the data is SIZE bytes plus one extra 00, except the 7-byte clock write
            if len(buf) < size + 5:
                return None
            n = size + 5 if buf[size + 4] == TAIL else size + 6
        elif pid == IDENT:
            # serial: 4 bytes + 00; version: 8 bytes + 00 (the SIZE byte is 4 for both)
            if len(buf) < 10:
                return None
            n = 10 if buf[8] == 0 and buf[9] == TAIL else 14
        elif pid in (DATA, LOG):
            n = 13
        elif pid in SINGLE:
            n = 6
        else:
            return 1
        return n if len(buf) >= n else None

    def binary(self, fr):
        pid, blk, size = fr[1], fr[2], fr[3]
        ack = lambda code=ACK: self.send(bytes([HEAD, code, blk, size, TAIL]))
        if pid == READ:
            self.send(bytes([HEAD, RPL_READ, blk, size]) + self.block_data(blk, size) + bytes([TAIL]))
            note("read block %02X (%d)" % (blk, size))
        elif pid == WRITE:
            ok = self.write_block(blk, size, fr[4:-1][:size])
            ack(ACK if ok else NACK)
            note("write block %02X (%d) %s" % (blk, size, "ok" if ok else "refused"))
        elif pid == IDENT:
            payload = fr[4:-1]
            if len(payload) == 5:
                self.blocks[1][40:44] = payload[:4]
                what = "serial " + text(payload[:4])
            else:
                self.blocks[1][32:40] = payload[:8]
                what = "version " + text(payload[:8])
            ack()
            self.event("IDENTIFIER SET: " + what)
            note("identifier: " + what)
        elif pid in (DATA, LOG):
            self.download(pid, u32(fr, 4), u32(fr, 8), ack)
        elif pid == RESET:
            ack()
            self.event("RESTART BY COMMAND")
        elif pid == SAVE:
            ack()
            self.event("CONFIGURATION SAVED")
        elif pid == MODEM:
            ack()
            self.event("MODEM CONTROL BY PC")
        elif pid == UPLOAD:
            ack()
            self.upload()
        elif pid in SYNCS:
            if self.busy():
                ack(NACK)
            else:
                ack()
                self.sync_test(SYNCS[pid])
        if pid in SINGLE:
            note("command %02X" % pid)

    def write_block(self, blk, size, data):
        if blk < 1 or blk > LAST_BLOCK or blk == 0x2B:
            return False
        if blk == 0x0C:
            try:
                t = dt.datetime(2009 + data[0], data[1], data[2], data[4], data[5], data[6])
            except (ValueError, IndexError):
                return False
            front = self.front()
            self.clock_offset = t.timestamp() - time.time()
            self.reanchor(front)
            self.event("CLOCK SET")
            return True
        if blk in (0x2C, 0x45) and len(data) < 8:
            return False
        if blk == 0x2C:
            rear, front = u32(data, 0), u32(data, 4)
            self.rec["rear"] = min(rear, front)
            self.reanchor(front)
        elif blk == 0x45:
            self.log["start"] = self.log_end()
        else:
            if blk == 0x1D:
                self.reanchor()
            self.blocks[blk][0:len(data)] = data
        self.save()
        return True

    def download(self, pid, start, stop, ack):
        if pid == DATA:
            ok = self.rear() <= start < stop <= self.front()
        else:
            ok = self.log["start"] <= start < stop <= self.log_end()
        note("%s [%d, %d) %s" % ("records" if pid == DATA else "log", start, stop, "sent" if ok else "refused"))
        if not ok:
            return ack(NACK)
        ack()
        if pid == DATA:
            body = self.records(start, stop)
        else:
            ents = self.log["entries"][start - self.log["base"]:stop - self.log["base"]]
            body = "".join("%s,%s\r\n" % (t, e) for t, e in ents)
        chunk = 8192
        for i in range(0, len(body), chunk):
            self.send(body[i:i + chunk], GAP)
        self.send("EOF\r\n", GAP)

    # ---- streamed status ---------------------------------------------------------------
    def server(self):
        b = self.blocks[2]
        host = text(b[0:32]) or (".".join(map(str, b[32:36])) if any(b[32:36]) else "")
        return host, struct.unpack_from(">H", b, 36)[0], text(self.blocks[0x0D][0:64])

    def sync_test(self, what):
        host, port, path = self.server()
        serial = text(self.blocks[1][40:44])
        ip = "10.%d.%d.%d" % (len(serial), (sum(serial.encode()) % 254) + 1, (self.csq() * 7) % 254 + 1)
        steps = ["+CL27: START TO " + what]
        # each step needs what the configuration gives it: an APN, a host, a port, a path
        for line, ok in (("+DHCP: MODULE'S IP IS " + ip, bool(text(self.blocks[0x48][0:32]))),
                         ("+DNS: QUERY IP FROM HOST NAME " + host, bool(host)),
                         ("+TCP: CONNECTION IS ESTABLISHED", port > 0),
                         ("+HTTP: SEND DATA TO THE SERVER", bool(path)),
                         ("+HTTP: COMPLETE TO " + what, True)):
            if not ok:
                break
            steps.append(line)
        steps.append("+CL27: END OF " + what)
        self.stream(steps)
        self.event("SYNC %s: %s" % (what, "OK" if len(steps) == 7 else "FAILED AT STEP %d" % len(steps)))

    def upload(self):
        if self.busy():
            self.stream(["+CL27: MODULE IS UPLOADING, PLEASE WAIT"])
            return
        host, port, path = self.server()
        front = self.front()
        count = max(0, front - max(self.rec["uploaded"], self.rear()))
        if host and port > 0 and path:
            lines = ["+CL27: START TO UPLOAD", "+HTTP: UPLOADING %d RECORDS TO %s" % (count, host)]
            self.rec["uploaded"] = front
            self.event("UPLOAD %d RECORDS" % count)
        else:
            lines = ["+CL27: START TO UPLOAD", "+HTTP: SCRIPT ERROR"]
            self.event("UPLOAD FAILED")
        self.stream(lines + ["+CL27: END OF UPLOAD"])

    # ---- text commands -----------------------------------------------------------------
    def text_line(self, line):
        s = line.decode("latin-1").strip("\r\n\0 ")
        if not s:
            return
        note("text: " + s[:60])
        if s.startswith("#") and s[3:7] in ("RREG", "WREG"):
            return self.register(s)
        if s.upper() == "WS+BOOT":
            self.event("FIRMWARE UPGRADE MODE REQUESTED")
            return self.send("\r\nOK\r\n")
        if s.upper().startswith("AT"):
            return self.at(s)

    def register(self, s):
        try:
            addr, n = int(s[7:11], 16) & 0x7FFF, int(s[11:15], 16)
            if s[3] == "R":
                d = self.reg_data(addr, n)
                return self.send("REG>%s%02X\r" % (d.hex().upper(), -sum(d) & 0xFF))
            raw = bytes.fromhex(s[7:])
            if len(raw) != 4 + n + 1 or sum(raw) & 0xFF:
                return self.send("REG>ERROR\r")
        except ValueError:
            return self.send("REG>ERROR\r")
        data = raw[4:4 + n]
        for j, x in enumerate(data):
            self.regs[addr + j] = x
        for k, a in enumerate((0x128, 0x12C)):
            if addr <= a and a + 4 <= addr + n:
                self.totals[k] = [u32(data, a - addr), time.time()]
        self.save()
        self.send("REG>OK\r")

    def at(self, s):
        cmd = s.upper()
        out = s + "\r" if self.echo else ""
        ok = "\r\nOK\r\n"
        if cmd in ("AT", "ATH") or cmd.startswith(("AT+CSCS=", "AT+CNMI=", "AT+CMGF=", "AT+WIND=", "AT+CSMS=")):
            out += ok
        elif cmd in ("ATE0", "ATE1"):
            self.echo = cmd == "ATE1"
            out += ok
        elif cmd.startswith("AT+CFUN="):
            self.cfun = 1 if cmd.endswith("1") else 0
            out += ok
        elif cmd == "AT+CPIN?":
            out += "\r\n+CPIN: READY\r\n" + ok if self.cfun else "\r\n+CME ERROR: 13\r\n"
        elif cmd == "AT+CSQ":
            out += "\r\n+CSQ: %d,0\r\n" % self.csq() + ok
        elif cmd.startswith("AT+CUSD=1,"):
            code = s.split('"')[1] if s.count('"') >= 2 else ""
            serial = "".join(c for c in text(self.blocks[1][40:44]) if c.isdigit())
            number = "08" + serial.rjust(8, "0")
            answer = {"*121#": "Balance 100.00", "*101#": ucs2("Balance 100.00"),
                      "*545#": ucs2("Your number is " + number), "*102#": ucs2("Your number is " + number)}
            if code in answer:
                out += ok
                # the program reads up to the quote and comma that close the text
                self.send('\r\n+CUSD: 0,"%s",' % answer[code], 2.0)
                self.send("15\r\n", 2.5)
            else:
                out += "\r\nERROR\r\n"
        else:
            out += "\r\nERROR\r\n"
        self.send(out)


def note(msg):
    print(time.strftime("%H:%M:%S"), msg, file=sys.stderr, flush=True)


def main():
    ap = argparse.ArgumentParser(description=__doc__.split("\n")[0])
    ap.add_argument("--link", required=True, help="stable path made a symlink to the slave end")
    ap.add_argument("--state", help="file that keeps the module's memory between runs")
    a = ap.parse_args()

    master, slave = pty.openpty()
    tty.setraw(slave)           # no echo or line editing before the program sets the port up
    os.set_blocking(master, False)
    os.makedirs(os.path.dirname(os.path.abspath(a.link)), exist_ok=True)
    tmp = a.link + ".new"
    if os.path.lexists(tmp):
        os.unlink(tmp)
    os.symlink(os.ttyname(slave), tmp)
    os.replace(tmp, a.link)

    mod = Module(a.state)

    def stop(*_):
        mod.save()
        if os.path.islink(a.link) and os.readlink(a.link) == os.ttyname(slave):
            os.unlink(a.link)
        sys.exit(0)
    signal.signal(signal.SIGTERM, stop)
    signal.signal(signal.SIGINT, stop)
    signal.signal(signal.SIGHUP, signal.SIG_IGN)
    note("module ready on %s -> %s" % (a.link, os.ttyname(slave)))

    inbuf, wbuf = bytearray(), bytearray()
    last_in = stalled = time.monotonic()
    while True:
        now = time.monotonic()
        while mod.out and mod.out[0][0] <= now:
            wbuf += heapq.heappop(mod.out)[2]
        timeout = 1.0
        if mod.out:
            timeout = max(0.0, min(timeout, mod.out[0][0] - now))
        r, w, _ = select.select([master], [master] if wbuf else [], [], timeout)
        if w:
            try:
                n = os.write(master, wbuf)
                del wbuf[:n]
                stalled = time.monotonic()
            except BlockingIOError:
                pass
        if wbuf and time.monotonic() - stalled > 5:
            note("nobody reads the port: %d bytes dropped" % len(wbuf))
            wbuf.clear()
        if r:
            try:
                data = os.read(master, 4096)
            except BlockingIOError:
                data = b""
            except OSError:     # EIO: no slave open (not expected while we hold one)
                time.sleep(0.05)
                data = b""
            if data:
                inbuf += data
                last_in = time.monotonic()
        elif inbuf and time.monotonic() - last_in > 1.5:
            note("incomplete input dropped: %s" % bytes(inbuf[:32]).hex())
            inbuf.clear()
        while inbuf:
            if inbuf[0] == HEAD and (len(inbuf) < 2 or inbuf[1] >= 0x80):
                n = Module.frame_len(inbuf) if len(inbuf) >= 2 else None
                if n is None:
                    break
                if n == 1:
                    note("unknown PID, byte dropped")
                    del inbuf[0]
                    continue
                frame = bytes(inbuf[:n])
                del inbuf[:n]
                mod.binary(frame)
            else:
                i = inbuf.find(b"\r")
                if i < 0:
                    break
                line = bytes(inbuf[:i])
                del inbuf[:i + 1]
                mod.text_line(line)


if __name__ == "__main__":
    main()
