"""Device stand-in: the DTSD rail meters FrmTest, FrmLCDGDTSD209 and FrmLCDGDTSDZIGBEE talk to
(MIVOTIX_DTSD206Driver for LCDGDTSD206/207, MIVOTIX_DTSD106Driver, MIVOTIX_DTSD209Driver for
LCDGDTSD209/6000, LCDGDTSDZIGBEEDriver; the DTSD208 is in dtsd208.py).

Modbus RTU register map as these drivers read it (raw values scaled by the driver):
  0000 x6/x8  model word, U0, I0*10, address<<8 | parity<<6 | baud code, Ubb, Ibb (the search);
              model word 0137 (206/207), DB03 (106, version in register 7), D164 (209: 209<<8 |
              version 1.00), 3C64 (6000), 0166 (ZIGBEE)
  the parameter block starts at the same registers: 0002 (206), 0003 (106, ZIGBEE), 0001 (209);
  ZIGBEE: 0009 PANID, 000A channel
  000C.. energies, 0040.. live data, 006C/00A0.. raw values, 00D2/00DA/00DE/00EA energy bases,
  0020 x11 alarm limits, 001A/001D x3 relay settings (ZIGBEE), 0200 x34 storage interval, 14
  tariff periods (hour, minute | rate) and settlement days, 0230 slave types, 0300/0340/0350
  slave data (6000)
  1000+n-1 x54 load records, 1500+n-1 x126 harmonic load records, 2000/2100/2200/2300/2400 + n-1
  x101 the five freeze kinds, 2600+n-1 x11 event records (209/6000, where the form reads them):
  a record read (its block's length, from base+n-1) returns record n, a block of its own: its
  time (yyyy mm dd hh mi, BCD; record n is n-1 days before 2026-12-15 08:00), then its values.
A tariff period written at 03A0 + 2i (SetTimeRate) lands in period i of the 0200 block.
Coils 0000/0001: the two relays (ZIGBEE, function 01 reads, 05 switches).
Writes: FC10/FC06/FC05 store and echo; a parameter write moves the address and line settings.
Energy base values come framed "DLS" addr 10 reg count bytes data CRC and are acknowledged
"dls" addr 10 reg count CRC. Registers not set hold a plausible filler (1000 + register mod 100).
"""
import sys, os
sys.path.insert(0, os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
sys.path.insert(0, os.path.dirname(os.path.abspath(__file__)))
from devbase import ModbusDevice, crc16
from dtsd2063000 import Records


def bcd(n):
    return (n // 10) << 4 | n % 10


class DTSD(Records, ModbusDevice):
    CODES = {1200: 3, 2400: 4, 4800: 5, 9600: 6, 19200: 7}
    PARITY = {"n": 0, "e": 1, "o": 2}

    def __init__(self, address=1, model=0x0137, para_start=2, version=0):
        super().__init__(address)
        self.para_start = para_start
        self.set_regs(0x0000, [model, 250, 50, address << 8 | 0x06, 1, 1, 0x3200, version, 3200, 12])
        self.set_regs(0x000C, [0, 12345, 0, 678, 0, 2345, 0, 456, 0, 13023, 0, 2801, 0, 1111])
        self.set_regs(0x0040, [8800, 8810, 8790, 6000, 6010, 5990, 7900, 1200, 8000, 9870, 5000,
                               2630, 2640, 2630, 400, 400, 400, 2660, 2670, 2660, 987, 988, 986, 12, 25])
        # alarm limits, upper then lower, in 1/10000 of the range: 260 V / 6 A … and 180 V / 0 A …
        self.set_regs(0x0020, [10400, 10400, 10400, 12000, 12000, 12000, 9000, 9000, 9000, 1000, 5500,
                               7200, 7200, 7200, 0, 0, 0, 0, 0, 0, 500, 4500])
        self.set_regs(0x001A, [0x0003, 0x0A05, 0x0A00])
        self.set_regs(0x001D, [0x0001, 0x0502, 0x0300])
        self.coils[0] = True
        # 0200: storage interval, then 14 tariff periods (hour, minute BCD | rate), settlement days
        self.set_regs(0x0200, [15] + sum([[bcd((6 + 2 * i) % 24) << 8 | 0x30, 1 + i % 4] for i in range(14)], [])
                      + [5, 0x0100, 0x1500, 0x2500, 0x0101])

    RECORDS = {0x1000: 54, 0x1500: 126, 0x2000: 101, 0x2100: 101, 0x2200: 101, 0x2300: 101,
               0x2400: 101, 0x2600: 11}

    def function(self, fc, frame):
        # register 0003, low byte: parity<<6 | baud code, the stand-in's own line settings
        self.holding[3] = self.holding[3] & 0xFF00 | self.PARITY.get(self.parity, 0) << 6 | self.CODES.get(self.baud, 6)
        if fc == 3 and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for r in range(start, start + count):
                self.holding.setdefault(r, 1000 + r % 100)
        reply = super().function(fc, frame)
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        if fc == 0x10 and 0x03A0 <= start < 0x03A0 + 28:
            # a tariff period written at 03A0 + 2i is period i of the 0200 block
            self.set_regs(0x0201 + start - 0x03A0, self.get_regs(start, 2))
        if fc == 0x10 and start == self.para_start:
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


def dtsd6000(address):
    d = DTSD(address, 0x3C64, 1)
    d.set_regs(0x0230, [0, 0, 0, 1, 0, 0, 0, 1, 0, 0, 0, 1, 0])   # slave types
    d.set_regs(0x0340, [0, 0, 1, 0])                              # slave 3 without link
    return d


def zigbee(address):
    d = DTSD(address, 0x0166, 3)
    d.set_regs(0x0009, [0x1A2B, 0x000F])                          # PANID, channel
    return d


DEVICES = {
    "LCDGDTSD206": lambda address: DTSD(address, 0x0137, 2),
    "LCDGDTSD207": lambda address: DTSD(address, 0x0137, 2),
    "LCDGDTSD106": lambda address: DTSD(address, 0xDB03, 3, 0x0012),
    "LCDGDTSD209": lambda address: DTSD(address, 0xD164, 1),
    "LCDGDTSD6000": dtsd6000,
    "LCDGDTSDZIGBEE": zigbee,
}
