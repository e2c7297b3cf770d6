"""EX4610 device stand-in: an analog acquisition module (driver EX4610Driver, form FrmEX833).

Modbus RTU over a register memory, laid out as EX4610Driver reads it:
  0x00 real-value readings (10), 0x0C real energy (4 u32), 0x80 LC-format readings (10),
  0x8C LC energy (4 u32), 0xA8 standard readings (30: U x10, I u32 x1000, powers u32 x1000),
  0xC6 standard energy (4 u32), 0xCE energy before the last clear (4 u32)
  0x64-0x6B identity (search, 8 registers): version, U0, I0, address in the low byte of 0x67,
      baud/parity 0x68 (parity index 0-2 in the high byte, baud code = index + 3 in the low byte),
      Ubb 0x69, Ibb 0x6A, flags 0x6B; 0x67-0x6E parameters (ReadPara / SetPara with 0x10, which
      moves the device to the new address, baud and parity)
  0x6F current limits (6), 0x75 pulse-output choice and password (2), 0x0A units (2)
"""
from devbase import ModbusDevice

BAUDS = [1200, 2400, 4800, 9600, 19200]
PARITIES = ["n", "e", "o"]


class EX4610(ModbusDevice):
    name = "EX4610"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x00, [22000, 22010, 21990, 30000, 30200, 29800, 19800, 6500, 9500, 5000])
        self.set_u32(0x0C, [123456, 2345, 34567, 456])
        self.set_regs(0x80, [2200, 2201, 2199, 3810, 3812, 3808, 300, 301, 299, 1980])
        self.set_u32(0x8C, [123456, 2345, 34567, 456])
        self.set_regs(0xA8, [2200, 2201, 2199, 3810, 3812, 3808])
        self.set_u32(0xAE, [3000, 3010, 2990, 1980, 660, 660, 660, 650, 216, 217, 217])
        self.set_regs(0xC4, [950, 5000])
        self.set_u32(0xC6, [123456, 2345, 34567, 456])
        self.set_u32(0xCE, [100000, 2000, 30000, 400])
        self.set_regs(0x64, [0x0012, 250, 5, address, 0x0300, 1, 1, 0x0001, 60, 1, 0])
        self.set_regs(0x6F, [6000, 6000, 6000, 500, 500, 500])
        self.set_regs(0x75, [0, 0])
        self.set_regs(0x0A, [0, 0])

    def set_u32(self, start, values):
        for i, v in enumerate(values):
            self.set_regs(start + 2 * i, [v >> 16 & 0xFFFF, v & 0xFFFF])

    def set_line(self):
        b = BAUDS.index(self.baud) + 3 if self.baud in BAUDS else 6
        p = PARITIES.index(self.parity) if self.parity in PARITIES else 0
        self.set_regs(0x67, [self.address, p << 8 | b])

    def function(self, fc, frame):
        if fc in (3, 4):
            self.set_line()
        reply = super().function(fc, frame)
        if fc == 0x10 and len(frame) >= 9 and (frame[2] << 8 | frame[3]) == 0x67:
            self.address = self.holding[0x67] & 0xFF
            b, p = self.holding[0x68] & 0x0F, self.holding[0x68] >> 8 & 0x0F
            self.baud = BAUDS[b - 3] if 3 <= b <= 7 else self.baud
            self.parity = PARITIES[p] if p < 3 else self.parity
        return reply


DEVICES = {"EX4610": lambda a: EX4610(a)}
