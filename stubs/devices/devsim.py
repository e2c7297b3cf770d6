#!/usr/bin/env python3
"""Device stand-in: runs simulated devices (meters, I/O modules) and carries bytes between them
and the programs, because the real devices and a real serial port can't be had here.

Stands for: the devices on a serial line (reached through the serial stand-in
stubs/SerialPort/SerialPort.vb, which connects here over TCP), and the same devices behind a
GPRS/network DTU that connects to the program's own TCP server (TCPServer.vb) or sends to its
UDP server (UDPServer.vb).

Usage:
  python3 stubs/devices/devsim.py DEVICE [DEVICE ...] [--serial-port N] [--tcp HOST:PORT]
                                  [--udp HOST:PORT] [--gap MS] [--quiet] [--list]

  DEVICE   [LINE=]MODEL@ADDR[:BAUD[:PARITY]][#ID]
           MODEL   a short name from a DEVICES table in models/*.py (e.g. MODBUS48)
           ADDR    the device address (default 1)
           BAUD, PARITY   the line settings it answers at (n, o or e; default the model's own)
           LINE    answer only on the serial port of that name (e.g. /dev/ttyS0 or COM2);
                   without it the device is on every port the program opens
           ID      its 11-digit module ID on TCP (default 13800000000 + its place, 1, 2...);
                   on UDP the last 10 digits. Devices given the same ID sit behind one
                   module (a DTU in front of one bus): each gets every frame sent to it
  --serial-port N  listen for the serial stand-in on 127.0.0.1:N (default 7000; 0 = none). The
                   programs find it through the appSettings key SerialDeviceHost (app.config),
                   or the environment variable SerialDeviceHost, e.g. 127.0.0.1:7000.
  --tcp HOST:PORT  connect each device to the program's TCP server as a registered module
                   (retrying until the server is up, and again after it stops).
  --udp HOST:PORT  send each device's frames to the program's UDP server in the DTU wrapper
                   "ID,1,IP,PORT,payload" (a heartbeat every 5 s registers it).
  --gap MS         idle time that ends a request on a line (default 30)
  --list           print the known models and exit

A model whose device has report() sends that frame by itself (an alarm it holds has changed) when
devsim gets SIGUSR1 (kill -USR1 PID): on each serial line where it hears, to the TCP and UDP servers.

Serial stand-in link (one TCP connection per opened port): the port sends messages of one kind
byte, a 4-byte big-endian length and the payload: b"S" with "name,baud,parity,databits,stopbits"
(ASCII; sent at open and whenever a setting changes), b"D" with the bytes written. Replies come
back as plain bytes. Bytes that arrive together (no gap longer than --gap) are one request; each
device on the line that hears the current baud and parity gets it in Device.handle.
"""
import argparse
import glob
import importlib.util
import os
import signal
import socket
import socketserver
import struct
import sys
import threading
import time

HERE = os.path.dirname(os.path.abspath(__file__))
sys.path.insert(0, HERE)

QUIET = False
LINKS = []  # (sims on a link, send): where the devices' own reports go


def log(*args):
    if not QUIET:
        print(*args, flush=True)


def load_models():
    models = {}
    for path in sorted(glob.glob(os.path.join(HERE, "models", "*.py"))):
        name = os.path.splitext(os.path.basename(path))[0]
        if name.startswith("_"):
            continue
        spec = importlib.util.spec_from_file_location("models." + name, path)
        mod = importlib.util.module_from_spec(spec)
        spec.loader.exec_module(mod)
        models.update(getattr(mod, "DEVICES", {}))
    return models


class Sim:
    """One running device: the Device object, the line it sits on and its network ID."""

    def __init__(self, device, line, tcp_id):
        self.device = device
        self.line = line
        self.tcp_id = tcp_id
        self.lock = threading.Lock()

    def handle(self, data):
        with self.lock:
            try:
                return self.device.handle(bytes(data))
            except Exception as ex:  # a model's fault must not end the stand-in
                log("device %s@%s error: %r" % (self.device.name, self.device.address, ex))
                return None


def send_reports(*_):
    for sims, send in list(LINKS):
        for sim in sims():
            if hasattr(sim.device, "report"):
                with sim.lock:
                    frame = sim.device.report()
                log("%s@%d reports %s" % (sim.device.name, sim.device.address, hexs(frame)))
                try:
                    send(frame)
                except OSError:
                    pass


def parse_device(text, models, place):
    line = None
    if "=" in text:
        line, text = text.rsplit("=", 1)
    tcp_id = None
    if "#" in text:
        text, tcp_id = text.split("#", 1)
    model, _, rest = text.partition("@")
    parts = rest.split(":") if rest else []
    addr = int(parts[0]) if parts and parts[0] else 1
    key = next((k for k in models if k.upper() == model.upper()), None)
    if key is None:
        raise SystemExit("unknown model %r (known: %s)" % (model, ", ".join(sorted(models))))
    dev = models[key](addr)
    if dev.name == "device":
        dev.name = key
    if len(parts) > 1 and parts[1]:
        dev.baud = int(parts[1])
    if len(parts) > 2 and parts[2]:
        dev.parity = parts[2].lower()[:1]
    return Sim(dev, line, tcp_id or str(13800000000 + place))


def hexs(data):
    return " ".join("%02X" % b for b in data)


# ---------------------------------------------------------------- serial stand-in ----------
class SerialLine(socketserver.BaseRequestHandler):
    """One port opened by the program's serial stand-in."""

    def handle(self):
        sock = self.request
        sock.setsockopt(socket.IPPROTO_TCP, socket.TCP_NODELAY, 1)
        gap = self.server.gap
        settings = ["", 9600, "n", 8, "1"]
        inbuf = b""
        pending = b""
        last = 0.0
        link = (lambda: self.server.on_line(settings), sock.sendall)
        LINKS.append(link)
        while True:
            timeout = None
            if pending:
                timeout = max(0.0, last + gap - time.monotonic())
            sock.settimeout(timeout)
            try:
                chunk = sock.recv(4096)
                if not chunk:
                    break
                inbuf += chunk
            except socket.timeout:
                pass
            except OSError:
                break
            while len(inbuf) >= 5:
                kind = inbuf[:1]
                n = struct.unpack(">I", inbuf[1:5])[0]
                if len(inbuf) < 5 + n:
                    break
                payload, inbuf = inbuf[5:5 + n], inbuf[5 + n:]
                if kind == b"S":
                    f = payload.decode("ascii", "replace").split(",")
                    settings = [f[0], int(f[1]), f[2].lower()[:1], int(f[3]), f[4]]
                    log("serial %s: %s %s,%s,%s" % tuple([settings[0]] + settings[1:]))
                elif kind == b"D":
                    pending += payload
                    last = time.monotonic()
            if pending and time.monotonic() - last >= gap:
                request, pending = pending, b""
                reply = self.server.answer(settings, request)
                if reply:
                    try:
                        sock.sendall(reply)
                    except OSError:
                        break
        LINKS.remove(link)


class SerialServer(socketserver.ThreadingTCPServer):
    daemon_threads = True
    allow_reuse_address = True

    def __init__(self, port, sims, gap):
        super().__init__(("127.0.0.1", port), SerialLine)
        self.sims = sims
        self.gap = gap

    def on_line(self, settings):
        """The devices a port opened with these settings reaches."""
        return [s for s in self.sims if (s.line is None or s.line.lower() == settings[0].lower())
                and s.device.hears(settings[1], settings[2])]

    def answer(self, settings, request):
        name, baud, parity = settings[0], settings[1], settings[2]
        out = b""
        for sim in self.on_line(settings):
            reply = sim.handle(request)
            if reply:
                out += reply
        log("serial %s %d%s TX %s\n%s RX %s" % (name, baud, parity, hexs(request),
                                               " " * len(name), hexs(out) if out else "-"))
        return out


# ---------------------------------------------------------------- TCP module ---------------
def registration(tcp_id):
    digits = tcp_id.encode("ascii")[-11:].rjust(11, b"0")
    return b"\xAA" + digits + bytes([sum(digits) & 0xFF]) + b"\x0D"


def group_answer(sims, request):
    out = b""
    for sim in sims:
        reply = sim.handle(request)
        if reply:
            out += reply
    return out


def tcp_module(sims, host, port, gap):
    """A DTU that connects to the program's TCP server, registers and answers its frames."""
    sim = sims[0]
    while True:
        try:
            sock = socket.create_connection((host, port), timeout=2)
        except OSError:
            time.sleep(1)
            continue
        try:
            sock.setsockopt(socket.IPPROTO_TCP, socket.TCP_NODELAY, 1)
            sock.sendall(registration(sim.tcp_id))
            log("tcp %s: registered with %s:%d" % (sim.tcp_id, host, port))
            LINKS.append((lambda: sims, sock.sendall))
            pending = b""
            while True:
                sock.settimeout(gap if pending else None)
                try:
                    chunk = sock.recv(4096)
                    if not chunk:
                        break
                    if chunk[:3] == b"\x00\x00\x00" and not pending:
                        # the server's answer to the registration / heartbeat, alone or with
                        # the first request sent right after it
                        chunk = chunk[3:]
                        if not chunk:
                            continue
                    pending += chunk
                    continue
                except socket.timeout:
                    pass
                request, pending = pending, b""
                reply = group_answer(sims, request)
                log("tcp %s TX %s\n%s RX %s" % (sim.tcp_id, hexs(request), " " * len(sim.tcp_id),
                                               hexs(reply) if reply else "-"))
                if reply:
                    sock.sendall(reply)
        except OSError:
            pass
        finally:
            sock.close()
            LINKS[:] = [k for k in LINKS if k[1] != sock.sendall]
        log("tcp %s: server gone, retrying" % sim.tcp_id)
        time.sleep(1)


# ---------------------------------------------------------------- UDP module ---------------
def udp_module(sims, host, port):
    """A DTU that talks to the program's UDP server in its wrapper: ID,1,IP,PORT,payload."""
    sim = sims[0]
    uid = sim.tcp_id[-10:].rjust(10, "0")
    sock = socket.socket(socket.AF_INET, socket.SOCK_DGRAM)
    sock.bind(("127.0.0.1", 0))
    me = sock.getsockname()
    head = ("%s,1,%s,%d," % (uid, me[0], me[1])).encode("ascii")

    def beat():
        while True:
            try:
                sock.sendto(head + b"\x00\x00\x00", (host, port))
            except OSError:
                pass
            time.sleep(5)

    threading.Thread(target=beat, daemon=True).start()
    LINKS.append((lambda: sims, lambda frame: sock.sendto(head + frame, (host, port))))
    log("udp %s: on %s:%d, sending to %s:%d" % (uid, me[0], me[1], host, port))
    while True:
        try:
            data, _ = sock.recvfrom(65536)
        except OSError:
            time.sleep(1)
            continue
        if data == b"\x00\x00\x00":
            continue
        reply = group_answer(sims, data)
        log("udp %s TX %s\n%s RX %s" % (uid, hexs(data), " " * len(uid),
                                       hexs(reply) if reply else "-"))
        if reply:
            sock.sendto(head + reply, (host, port))


def hostport(text):
    host, _, port = text.rpartition(":")
    return host or "127.0.0.1", int(port)


def main(argv=None):
    global QUIET
    ap = argparse.ArgumentParser(description="device stand-in (see the header of this file)")
    ap.add_argument("devices", nargs="*")
    ap.add_argument("--serial-port", type=int, default=7000)
    ap.add_argument("--tcp", action="append", default=[])
    ap.add_argument("--udp", action="append", default=[])
    ap.add_argument("--gap", type=float, default=30)
    ap.add_argument("--quiet", action="store_true")
    ap.add_argument("--list", action="store_true")
    args = ap.parse_args(argv)
    QUIET = args.quiet
    models = load_models()
    if args.list:
        print("\n".join(sorted(models)))
        return
    sims = [parse_device(t, models, i + 1) for i, t in enumerate(args.devices)]
    for s in sims:
        d = s.device
        log("device %s@%d %d,%s line %s id %s" % (d.name, d.address, d.baud, d.parity,
                                                   s.line or "*", s.tcp_id))
    gap = args.gap / 1000.0
    signal.signal(signal.SIGUSR1, send_reports)
    groups = {}
    for s in sims:
        groups.setdefault(s.tcp_id, []).append(s)
    for target in args.tcp:
        h, p = hostport(target)
        for g in groups.values():
            threading.Thread(target=tcp_module, args=(g, h, p, gap), daemon=True).start()
    for target in args.udp:
        h, p = hostport(target)
        for g in groups.values():
            threading.Thread(target=udp_module, args=(g, h, p), daemon=True).start()
    if args.serial_port:
        server = SerialServer(args.serial_port, sims, gap)
        log("serial stand-in on 127.0.0.1:%d" % args.serial_port)
        server.serve_forever()
    else:
        while True:
            time.sleep(3600)


if __name__ == "__main__":
    try:
        main()
    except KeyboardInterrupt:
        pass
