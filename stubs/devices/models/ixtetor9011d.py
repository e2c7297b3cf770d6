"""Stand-ins for the meters of form Frm9011D: IXTETOR9011D and IXTETOR9033D (drivers IXTETOR9011D.vb,
IXTETOR9033D.vb) and IXTETOR9133A / IXTETOR9133AT1 / IXTETOR9133DP (drivers IXTETOR9133A.vb,
IXTETOR9133AT1.vb, IXTETOR9133ADP.vb).  All Modbus RTU.

9011D / 9033D (readings are 1/10000 of full scale, U0 250 V, I0 5 A):
  0x0000 x7  search: model, -, U0, I0 x10, address/line byte (parity bits 7-6, baud code 3..7),
             Ubb, Ibb; 0x0007 update time/10 (high byte), 0x0008 auto-upload period
             (0x0004.. is also the parameter block that FC10 0x0004 writes)
  0x000C x8  four 32-bit energies
  9011D: 0x0048 x10 U I P Q S PF F P1 Ph Q1; 0x0054 x4 over-limit flags
  9033D: 0x0040 x26 three-phase values; 0x005A x9 harmonic powers; 0x0064 x4 over-limit flags;
         0x001D x3 current extremes
  0x0018 AOO mode, 0x0019 / 0x001C 遥调 initial / output value, 0x001A x2 AOO set values,
  0x0020 / 0x0023 x3 relay 0 / 1 flags and delays, 0x0028.. alarm limits; coils/inputs 0-1.
9133A / 9133AT1 / 9133DP: the register map written at the top of IXTETOR9133A.vb / IXTETOR9133ADP.vb;
  0x0006 (baud index << 8 | parity index, the search) and 0x0011 / 0x0012 (baud / parity index).
The line settings report the line the meter runs on; a parameter write moves it to the address,
baud and parity written.
"""
from devbase import ModbusDevice, line_byte, move_line

BAUDS = [1200, 2400, 4800, 9600, 19200]   # 9133 baud index 0..4
PARITIES = "neon"                         # 9133 parity index 0..3: n,8,1 e,8,1 o,8,1 n,8,2


def parity_index(dev, held):
    """The parity index of dev's line; the held one while it names the same parity."""
    if PARITIES[held & 3] == dev.parity:
        return held & 3
    return PARITIES.find(dev.parity) % 4


def move(dev, baud_index, parity_index):
    if 0 <= baud_index < len(BAUDS):
        dev.baud = BAUDS[baud_index]
    dev.parity = PARITIES[parity_index & 3]


class Meter(ModbusDevice):
    def __init__(self, address, model_code):
        super().__init__(address, 9600, "n")
        self.set_regs(0x0000, [model_code, 0, 250, 50, address << 8 | 0x06, 1, 1, 100 << 8, 60])
        self.set_regs(0x000C, [0x0001, 0xE240, 0x0000, 0x04D2, 0x0000, 0x3039, 0x0000, 0x007B])
        self.set_regs(0x0018, [1, 2500, 8000, 2000, 5000])
        self.set_regs(0x0020, [0xA07F, 0x0A05, 0x0A00, 0xA07F, 0x0A05, 0x0A00])
        self.set_regs(0x0028, [9680, 9000, 8000, 8000, 8000, 9900, 5500, 0, 0, 0, 0, 0,
                               7040, 1000, 0, 0, 0, 5000, 4500, 0, 0, 0, 0, 0])
        self.coils.update({0: True, 1: False})
        self.discrete.update({0: False, 1: True})

    def function(self, fc, frame):
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        self.holding[0x0004] = self.holding[0x0004] & 0xFF00 | line_byte(self, self.holding[0x0004])
        reply = super().function(fc, frame)
        if fc == 0x10 and start == 0x0004:   # parameter block: the device moves to its new address and line
            self.address = self.holding[0x0004] >> 8
            move_line(self, self.holding[0x0004])
        if fc == 0x10 and start == 0x0026:   # alarm clear (0xFFFF to 0x0026 x2): the flags drop
            self.set_regs(self.flags, [0] * 4)
        return reply


class IXTETOR9011D(Meter):
    flags = 0x0054

    def __init__(self, address=1):
        super().__init__(address, 0x9011)
        self.set_regs(0x0048, [8800, 5000, 4180, 1373, 4400, 9500, 5000, 4100, 80, 1370])
        self.set_regs(0x0054, [0, 0x0001, 0, 0])


class IXTETOR9033D(Meter):
    flags = 0x0064

    def __init__(self, address=1):
        super().__init__(address, 0x9033)
        self.set_regs(0x0040, [8800, 8808, 8792, 15240, 15250, 15230, 5000, 5010, 4990, 0,
                               4180, 1373, 4400, 9500, 5000, 1393, 1395, 1392, 458, 457, 458,
                               1466, 1467, 1465, 9500, 9500])
        self.set_regs(0x005A, [4100, 4102, 4098, 80, 80, 80, 1370, 1371, 1369])
        self.set_regs(0x0064, [0, 0x0001, 0, 0])
        self.set_regs(0x001D, [5100, 4900, 5000])


class IXTETOR9133(ModbusDevice):
    """Map of IXTETOR9133A.vb; para_count 23 (9133A) or 26 (9133AT1)."""

    def __init__(self, address=1, para_count=23):
        super().__init__(address, 9600, "n")
        self.set_regs(0x0000, [220, 5, 1, 1, 102, address, 3 << 8 | 0])
        self.set_regs(0x0010, [address, 3, 0, 1, 1, 500, 15, 0, 0, 0 << 8 | 1])
        values = [150, 2201, 2202, 2200, 3812, 3813, 3811, 2500, 2510, 2490, 10,
                  1650, 520, 1730, 950, 5000, 550, 552, 548, 173, 174, 173, 578, 579, 577,
                  950, 951, 949, 140, 141, 139, 150, 151, 149, 210, 212, 208, 320, 318, 322]
        self.set_regs(0x0100, [v & 0xFFFF for v in values])
        self.set_regs(0x0200, [0x0001, 0xE240, 0x0000, 0x04D2, 0x0000, 0x3039, 0x0000, 0x007B])
        self.set_regs(0x0300, [10000 if i == 1 else 300 // (i + 1) for i in range(32)] +
                      [0] + [(i * 37) % 3600 for i in range(1, 32)])
        self.set_regs(0x0380, [1200, 1200, 1200, 180, 182, 179])
        self.set_regs(0x0400, [0x0010, 0, 0, 0, 0x0001, 0, 0])
        for base in (0x0500, 0x0510):
            self.set_regs(base, [0b1010, 0x7FFF, 0, 5, 5, 10])
        self.set_regs(0x0600, [25000] * (para_count - 1))
        self.set_regs(0x0640, [1000] * (para_count - 1))
        self.set_regs(0x0700, [2, 8000, 12000, 30000, 0])
        self.coils.update({0: True, 1: False})
        self.discrete.update({0: False, 1: True})

    def function(self, fc, frame):
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        baud = BAUDS.index(self.baud) if self.baud in BAUDS else self.holding[0x0011]
        parity = parity_index(self, self.holding[0x0012])
        self.set_regs(0x0011, [baud, parity])
        self.holding[0x0006] = baud << 8 | parity
        reply = super().function(fc, frame)
        if fc == 0x10 and start == 0x0010:
            self.address = self.holding[0x0010] & 0xFF
            move(self, self.holding[0x0011], self.holding[0x0012])
            self.set_regs(0x0002, [self.holding[0x0013], self.holding[0x0014]])
            self.set_regs(0x0005, [self.address])
        if fc == 0x10 and start == 0x0800:   # clear energy channel (4 = all)
            idx = self.holding[0x0800]
            for i in range(4):
                if idx in (i, 4):
                    self.set_regs(0x0200 + 2 * i, [0, 0])
        return reply


class IXTETOR9133DP(IXTETOR9133):
    def __init__(self, address=1):
        super().__init__(address)


DEVICES = {
    "IXTETOR9011D": lambda address=1: IXTETOR9011D(address),
    "IXTETOR9033D": lambda address=1: IXTETOR9033D(address),
    "IXTETOR9133A": lambda address=1: IXTETOR9133(address, 23),
    "IXTETOR9133AT1": lambda address=1: IXTETOR9133(address, 26),
    "IXTETOR9133DP": lambda address=1: IXTETOR9133DP(address),
}
