"""Device stand-in: the DTSD206-3000 three-phase rail meter (MIVOTIX_DTSD206_3000Driver).

Modbus RTU register map as the driver reads it (raw values scaled by the driver):
  0000 x6   model code 0166, U0, I0*10, address<<8 | parity/baud bits, Ubb, Ibb (the search)
  0002 x7   I0*10, address<<8 | bits, Ubb, Ibb, current directions, display flags, pulse const
  0009      power-loss count;   000C x14 energies;  0040 x25 live data (ratio of the ranges)
  006C x38, 00A0 x86 raw values;  00A0+10n, 00D2, 00DA, 00DE, 00EA energy base values
  (00DE x12 per phase, 32 bits each: A forward, A reverse, B forward, ... C reverse active)
  0100 x100 / 0163 x103 harmonics;  0200 x34 events;  03A0+2i x2 tariff period i
  1000+n-1 x54 load records;  1500+n-1 x126 harmonic load records
  2000/2100/2200/2300/2400 + n-1 x101 the five freeze kinds; 2600+n-1 x7 event records
  (the freeze and event blocks are named nowhere in the code: the form reads them there)
  A record read (its block's length, from base+n-1) returns record n, a block of its own: its
  time (yyyy mm dd hh mi, BCD; record n is n-1 days before 2026-12-15 08:00), then its values;
  a freeze record's four maximum demands (from its register 77, 4 each) carry the times they
  occurred, within the hours before the record's time.
Writes: FC10 stores and echoes; energy base values come framed "DLS" addr 10 reg count bytes
data CRC and are acknowledged "dls" addr 10 reg count CRC. Registers not set hold a plausible
filler (1000 + register mod 100).
"""
import sys, os, datetime
sys.path.insert(0, os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
from devbase import ModbusDevice, crc16


def bcd(n):
    return (n // 10) << 4 | n % 10


class Records:
    """Mixin before ModbusDevice: a read of a RECORDS block's length, from base+n-1, returns
    record n, a block of its own: its time (record n is n-1 days before 2026-12-15 08:00), then
    its values."""

    def record(self, base, n, count):
        t = datetime.datetime(2026, 12, 15, 8) - datetime.timedelta(days=n - 1)
        return self.stamp(t) + [1000 + (base + 3 + i) % 100 + 10 * (n - 1) for i in range(count - 3)]

    @staticmethod
    def stamp(t):
        return [0x2000 | bcd(t.year % 100), bcd(t.month) << 8 | bcd(t.day), bcd(t.hour) << 8 | bcd(t.minute)]

    def function(self, fc, frame):
        if fc == 3 and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            base = next((b for b, c in self.RECORDS.items() if c == count and 0 <= start - b < 0x100), None)
            if base is not None:
                regs = self.record(base, start - base + 1, count)
                return bytes([self.address, 3, 2 * count]) + b"".join(bytes([r >> 8, r & 0xFF]) for r in regs)
        return super().function(fc, frame)


class DTSD2063000(Records, ModbusDevice):
    name = "LCDGDTSD206_3000"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [0x0166, 250, 50, address << 8 | 0x06, 1, 1, 0x3200, 0x002B, 3200, 12])
        self.set_regs(0x000C, [0, 12345, 0, 678, 0, 2345, 0, 456, 0, 13023, 0, 2801, 0, 1111])
        self.set_regs(0x0040, [8800, 8810, 8790, 6000, 6010, 5990, 7900, 1200, 8000, 9870, 5000,
                               2630, 2640, 2630, 400, 400, 400, 2660, 2670, 2660, 987, 988, 986, 12, 25])
        for i in range(14):
            self.set_regs(0x03A0 + 2 * i, [(6 + i) % 24 << 8 | 0, 1 + i % 4])

    def accepts(self, addr):
        return addr == self.address or addr == 0

    CODES = {1200: 3, 2400: 4, 4800: 5, 9600: 6, 19200: 7}
    PARITY = {"n": 0, "e": 1, "o": 2}
    RECORDS = {0x1000: 54, 0x1500: 126, 0x2000: 101, 0x2100: 101, 0x2200: 101, 0x2300: 101,
               0x2400: 101, 0x2600: 7}

    def record(self, base, n, count):
        regs = super().record(base, n, count)
        if count == 101:
            t = datetime.datetime(2026, 12, 15, 8) - datetime.timedelta(days=n - 1)
            for k in range(4):
                regs[78 + 4 * k:81 + 4 * k] = self.stamp(t - datetime.timedelta(hours=3 * k + 2, minutes=15))
        return regs

    def function(self, fc, frame):
        # register 0003, low byte: parity<<6 | baud code, the stand-in's own line settings
        self.holding[3] = self.holding[3] & 0xFF00 | self.PARITY.get(self.parity, 0) << 6 | self.CODES.get(self.baud, 6)
        if fc == 3 and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for r in range(start, start + count):
                self.holding.setdefault(r, 1000 + r % 100)
        reply = super().function(fc, frame)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 2:
            self.address = self.holding[3] >> 8 or self.address
            self.baud = {v: k for k, v in self.CODES.items()}.get(self.holding[3] & 0x0F, self.baud)
            self.parity = {v: k for k, v in self.PARITY.items()}.get(self.holding[3] >> 6 & 3, self.parity)
        return reply

    def handle(self, data):
        if data[:3] == b"DLS" and len(data) >= 12 and crc16(data[:-2]) == data[-2:]:
            if data[3] not in (self.address, 0):
                return None
            start, count = data[5] << 8 | data[6], data[7] << 8 | data[8]
            for i in range(count):
                self.holding[start + i] = data[10 + 2 * i] << 8 | data[11 + 2 * i]
            body = b"dls" + bytes([self.address]) + data[4:9]
            return body + crc16(body)
        return super().handle(data)


DEVICES = {"LCDGDTSD206_3000": lambda address: DTSD2063000(address)}
