"""EX8610 device stand-in: a power monitoring meter (driver EX8610.vb, form FrmEX8610).

Modbus RTU (01 02 03 05 06 10) over a register memory, laid out as EX8610.vb reads it:
  0-9 identity (search, 10 registers): model code 8610, U0 (250 V), I0 x10 (5.0 A), address in
      the high byte of 3 with the baud/parity code (PP00BBBB, baud code = index + 3) in its low
      byte, Ubb, Ibb, 6 phase bits, 7 backlight, 8 rate-period CRC time and version x100 (V1.00),
      9 direct-display flags (ratio on readings, ratio on energy), 0x0A switch mode and demand
      window; 3-8 are the parameters (SetPara writes them and the device moves to the new
      address, baud and parity)
  0x0C energy (6 u32), 0x50 x16 switch-controlled energy (8 u32, a block of its own), 0x20 clock (YY MM DD hh mm ss, one byte each; it runs), 0x2A / 0x2F relays
  0x40 readings (38): Ua Ub Uc Uab Ubc Uca Ia Ib Ic P Q S PF F Pa Pb Pc Qa Qb Qc Sa Sb Sc PFa PFb
      PFc Uunb Iunb demand P Q S, phase angles; raw / 10000 of the range (F / 100)
  0x80 / 0xA0 upper / lower limits (17), 0xC0 over-limit flags (11), 0x100 THD (6),
  0x106 + 0x33 k harmonic contents (25 each), 0x300-0x387 max / min (0x300 x36, 0x324 x32, 0x344
  x36, 0x368 x32), 0x3A0 rate periods (2 each), 0x400 rate energy (16 u32), 0x430 analog ranges
  (8; ranges x100), 0x43A analog inputs (6)
  coils 0-1 (switch outputs), inputs 0-7 (switch inputs)
Custom function codes: 0x57 (set energy, 12 registers at 0x0C) and 0xA4 (set analog ranges at
0x430) store the values and echo the first six bytes.
"""
import datetime

from devbase import ModbusDevice

BAUDS = [1200, 2400, 4800, 9600, 19200]
PARITIES = ["n", "e", "o"]
READINGS = [8800, 8810, 8790, 15240, 15250, 15230, 6000, 6020, 5980,
            5280, 1730, 5600, 9500, 5000, 5280, 5280, 5280, 1730, 1730, 1730, 5600, 5600, 5600,
            9500, 9500, 9500, 120, 150, 5000, 1700, 5500, 0, 12000, 12000, 12000, 1800, 1800, 1800]


class EX8610(ModbusDevice):
    name = "EX8610"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.clock_offset = datetime.timedelta(0)
        self.set_regs(0, [0x8610, 250, 50, 0, 1, 1, 0, 30 << 8, 5 << 8 | 100, 0, 0 << 8 | 15])
        self.set_u32(0x0C, [86400000 + 1000000 * i for i in range(6)])
        self.set_regs(0x2A, [0x0003, 0x0000, 0x0005, 0x0003, 0x0002])
        self.set_regs(0x2F, [0x0010, 0x0000, 0x0005, 0x0003, 0x0002])
        self.set_regs(0x40, READINGS)
        self.set_regs(0x80, [1500, 1500] + [9500] * 6 + [9000] * 4 + [9000] * 3 + [10000, 5500])
        self.set_regs(0xA0, [0, 0] + [2000] * 6 + [100] * 4 + [0] * 3 + [5000, 4500])
        self.set_regs(0xC0, [0, 0x0001, 0x0000, 0, 0, 0x0002, 0, 0, 0, 0, 0x0001])
        self.set_regs(0x100, [210, 180, 220, 350, 330, 360])
        for k in range(6):
            self.set_regs(0x106 + 0x33 * k, [10000] + [max(0, 300 - 12 * i) for i in range(24)])
        self.set_regs(0x300, [9200, 26 << 8 | 12, 15 << 8 | 8, 30 << 8] * 9)     # max U/I with time
        self.set_regs(0x324, [6000, 26 << 8 | 12, 15 << 8 | 8, 30 << 8] * 8)     # max P..Dmd_S with time
        self.set_regs(0x344, [8400, 26 << 8 | 12, 15 << 8 | 3, 10 << 8] * 9)
        self.set_regs(0x368, [1000, 26 << 8 | 12, 15 << 8 | 3, 10 << 8] * 8)
        for i in range(14):
            self.set_regs(0x3A0 + 2 * i, [(6 + i) << 8 | 0, (i % 4) + 1])
        self.set_u32(0x400, [1000000 * (i + 1) for i in range(16)])
        self.set_regs(0x430, [0x0038, 0x0002, 2000, 2000, 2000, 3500, 3500, 3500])   # ranges in 0.01 V / mA
        self.set_regs(0x43A, [12000, 12100, 11900, 3300, 3310, 3290])
        self.coils.update({0: True, 1: False})
        self.discrete.update({i: i % 2 == 0 for i in range(8)})

    def set_u32(self, start, values):
        for i, v in enumerate(values):
            self.set_regs(start + 2 * i, [v >> 16 & 0xFFFF, v & 0xFFFF])

    def set_line(self):
        b = BAUDS.index(self.baud) + 3 if self.baud in BAUDS else 6
        p = PARITIES.index(self.parity) if self.parity in PARITIES else 0
        self.holding[3] = self.address << 8 | p << 6 | b

    def clock(self):
        t = datetime.datetime.now() + self.clock_offset
        self.set_regs(0x20, [t.year % 100 << 8 | t.month, t.day << 8 | t.hour, t.minute << 8 | t.second])

    def function(self, fc, frame):
        if fc == 3 and len(frame) >= 6 and frame[2:6] == bytes([0, 0x50, 0, 0x10]):
            out = bytes([self.address, 3, 32])
            for i in range(8):
                out += (8640000 * (i + 1)).to_bytes(4, "big")   # 1000 kWh, 2000 kWh ...
            return out
        if fc in (3, 4):
            self.set_line()
            self.clock()
        reply = super().function(fc, frame)
        if fc == 0x10 and len(frame) >= 9:
            start = frame[2] << 8 | frame[3]
            if start == 3:
                r3 = self.holding[3]
                self.address = r3 >> 8
                self.baud = BAUDS[(r3 & 0x0F) - 3] if 3 <= (r3 & 0x0F) <= 7 else self.baud
                self.parity = PARITIES[(r3 >> 6) & 3] if (r3 >> 6) & 3 < 3 else self.parity
            elif start == 0x20:
                y, mo, d, h, mi, s = frame[7:13]
                try:
                    self.clock_offset = datetime.datetime(2000 + y, mo, d, h, mi, s) - datetime.datetime.now()
                except ValueError:
                    pass
        return reply

    def custom(self, fc, frame):
        if fc in (0x57, 0xA4) and len(frame) >= 7:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for i in range(count):
                if 8 + 2 * i < len(frame):
                    self.holding[start + i] = frame[7 + 2 * i] << 8 | frame[8 + 2 * i]
            return bytes([self.address]) + frame[1:6]
        return super().custom(fc, frame)


DEVICES = {"EX8610": lambda a: EX8610(a)}
