"""Device stand-in: the 64-route metering concentrator (ZHZJ) that FrmZhzj tests through the
Modzhzj driver.

Stand-in for the real module, which can't be had here. Modbus RTU over a register memory (see
devbase.ModbusDevice), laid out as the driver reads it:
  0000..0001 model text "ZHZJ", 0002 version x100, 0003..0005 645 address (BCD), 0006 address,
  0007 port (baud code + 4 | 0x40 e / 0x80 o; the line it runs on, SetPara moves it),
  0008/0009 downstream devices, 000A model-2 letter,
  0010 GPRS enable, 0060.. network (gateway, mask, MAC, IP, three sockets, reset),
  0090..0092 freeze / day-cut / load-record settings, 0093..0096 clock (BCD, with week day),
  00A0.. alarm settings (kinds, buzzer, time-signal limits, 64 over-current limits),
  0100.. state (64 route links, 64 route alarms, 64 switch bits), 0200 + 50 x route real-time
  values (18 words, then 16 energies).
Record reads are made up on the fly: 1000/2000/3000 + 64 x record + route (load, day-freeze,
settlement records: time + 16 energies), 4000 + record (alarm history: time, 64 alarm and 64
switch bytes). 0x67 clears energy (8-byte reply).
"""
import time
from devbase import ModbusDevice

BAUDS = [2400, 4800, 9600, 19200, 38400, 57600]   # the catalogue's list; code = index + 4
PARITY = {"n": 0, "e": 0x40, "o": 0x80}


def bcd(n):
    return (n // 10) << 4 | n % 10


def words(data):
    data = bytes(data) + bytes(len(data) % 2)
    return [data[i] << 8 | data[i + 1] for i in range(0, len(data), 2)]


class Zhzj(ModbusDevice):
    name = "ZHZJ"

    def __init__(self, address=1, baud=19200, parity="n"):
        super().__init__(address, baud, parity)
        h = self.set_regs
        h(0x0000, words(b"ZHZJ") + [123] + words(bytes.fromhex("000000123456")) + [address])
        h(0x0008, [3, 5, ord("B") << 8])           # downstream 3 and 5, model 2 "B"
        h(0x0010, [1])
        net = bytes([192, 168, 1, 1, 255, 255, 255, 0, 0x00, 0x1A, 0x2B, 0x3C, 0x4D, 0x5E,
                     127, 0, 0, 1]) + bytes(15)
        for i in range(3):
            net += bytes([i, 0x0F, 0xA1 + i, 127, 0, 0, 1, 0x0F, 0xB1 + i]) + bytes(7)
        net += bytes(96 - len(net))
        h(0x0060, words(net))
        h(0x0090, [0x0000, 0x0100, 15])               # freeze 00:00, day-cut 1 day 00 h, 15 min
        t = time.localtime()
        h(0x0093, [0x2000 | bcd(t.tm_year % 100), bcd(t.tm_mon) << 8 | bcd(t.tm_mday),
                   (t.tm_wday + 1) % 7 << 8 | bcd(t.tm_hour), bcd(t.tm_min) << 8 | bcd(t.tm_sec)])
        h(0x00A0, [0x0005, 1, 260, 180] + [50 + i for i in range(64)])
        state = bytes([0] * 60 + [1] * 4) + bytes([0] * 62 + [1, 1]) + bytes([0x5A] * 8) + bytes(12)
        h(0x0100, words(state))
        self.energy = 1234567

    def record(self, kind):
        t = time.localtime()
        stamp = bytes([bcd(t.tm_year % 100), bcd(t.tm_mon), bcd(t.tm_mday), bcd(t.tm_hour),
                       bcd(t.tm_min), bcd(t.tm_sec)])
        if kind == 4:
            return stamp + bytes([0] * 63 + [1]) + bytes([1] * 32 + [0] * 32) + bytes(4)
        body = stamp[:6]
        for i in range(16):
            body += (self.energy // (i + 1)).to_bytes(4, "big")
        return (body + bytes(70))[:70]

    def real(self, route):
        vals = [2200 + route, 2210, 2190, 5000 + route, 5100, 4900,
                1100, 1120, 1080, 3300, 200, 210, 190, 600, 980, 985, 975, 982]
        body = b"".join((v & 0xFFFF).to_bytes(2, "big") for v in vals)
        for i in range(16):
            body += (self.energy // (i + 1) if i % 4 == 0 else 1000 * (i + 1)).to_bytes(4, "big")
        return body

    def function(self, fc, frame):
        a = self.address
        self.holding[7] = BAUDS.index(self.baud) + 4 | PARITY[self.parity]
        if fc == 3 and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            data = None
            if 0x1000 <= start < 0x4000 and count == 0x23:
                data = self.record(start >> 12)
            elif 0x4000 <= start < 0x5000 and count == 0x45:
                data = self.record(4)
            elif 0x0200 <= start < 0x0200 + 64 * 50 and count == 50:
                data = self.real((start - 0x200) // 50)
            if data is not None:
                data = (data + bytes(2 * count))[:2 * count]
                return bytes([a, 3, 2 * count]) + data
        if fc == 0x67:
            self.energy = 0
            return bytes([a]) + frame[1:6]
        reply = super().function(fc, frame)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 3:
            self.address = self.holding[6] & 0xFF
            self.baud = BAUDS[(self.holding[7] & 0x1F) - 4]
            self.parity = {v: k for k, v in PARITY.items()}[self.holding[7] & 0xC0]
        return reply


DEVICES = {"ZHZJ": lambda address: Zhzj(address)}
