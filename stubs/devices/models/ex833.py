"""EX833I, EX833II, EX833III, EX833IV and EX833V device stand-ins: three-phase AC measuring modules
(drivers EX833IDriver, EX833IIDriver, EX833IIIDriver, EX833IVDriver, EX836Driver; form FrmEX833).

Modbus RTU over a register memory, laid out as the drivers read it:
  0-5 identity: model code (E081..E084, E836 for V), U0 (250 V), I0 x10 (5.0 A), address in the
      high byte of 3 with the baud/parity code (PP00BBBB, baud code = index + 3) in its low byte,
      Ubb, Ibb (V also 6-9, 9 = direct-display flags, 0)
  3-8 configuration (the same registers; SetModelBasicPara writes them with 0x10 and the device
      moves to the new address, baud and parity)
  0x0C energy: 2 registers (I) or 6 u32 counts (II-V); V oil-engine energy at 0x70
  0x40 readings, raw / 10000 of the range: Ua Ub Uc Uab Ubc Uca Ia Ib Ic P Q S PF F Pa Pb Pc
      Qa Qb Qc Sa Sb Sc PFa PFb PFc Uunb Iunb
  0x64 alarm flags (I), 0x28 / 0x34 current limits (I)
  IV and V: coils 0-1 (outputs), inputs 0-3; V: relays 0x66 / 0x69, limits 0x25 / 0x31, 0x6E.
Custom function codes of V (0x7A direct display, 0x7C / 0x7D password, 0x16 clear alarm) are
answered with an echo of the first six bytes (0x7D with the stored password after them; 0x7C
stores bytes 6-7 as the password, 0x7A stores its two flags in register 9).
"""
from devbase import ModbusDevice, crc16

BAUDS = [1200, 2400, 4800, 9600, 19200]   # the EX833 baud list (data.sql), code = index + 3
PARITIES = ["n", "e", "o"]

READINGS = [8800, 8810, 8790, 15240, 15250, 15230,      # 220 V phase, 381 V line (U0 250 V)
            6000, 6020, 5980,                          # 3 A (I0 5 A)
            5280, 1730, 5600, 9500, 5000,              # P, Q, S (x3), PF 0.95, 50.00 Hz
            5280, 5280, 5280, 1730, 1730, 1730, 5600, 5600, 5600,
            9500, 9500, 9500, 120, 150]                # unbalance 1.2 %, 1.5 %


class EX833(ModbusDevice):
    def __init__(self, address=1, baud=9600, parity="n", code=0xE081, name="EX833I"):
        super().__init__(address, baud, parity)
        self.name = name
        self.code = code
        self.set_regs(0, [code, 250, 50, 0, 1, 1, 100 << 8, 30 << 8, 0, 0])   # cycle 1000 ms, backlight 30 s
        self.set_line()
        self.set_u32(0x0C, [86400000 + 1000000 * i for i in range(6)])   # about 10000 kWh
        self.set_u32(0x70, [4320000 + 100000 * i for i in range(6)])     # oil-engine energy
        self.set_regs(0x40, READINGS)
        self.set_regs(0x64, [0x0001, 0x0004])        # A upper alarm, C lower alarm
        self.set_regs(0x28, [6000, 6000, 6000])      # upper current limits
        self.set_regs(0x34, [500, 500, 500])         # lower current limits
        if name == "EX833V":                         # V's limits share I's current-limit registers
            self.set_regs(0x25, [9000] * 7)
            self.set_regs(0x31, [1000] * 7)
        self.set_regs(0x66, [0x0101, 0x0005, 0x0003, 0x0000, 0x0005, 0x0003])
        self.set_regs(0x6E, [0, 0])
        self.coils.update({0: True, 1: False})
        self.discrete.update({0: True, 1: False, 2: True, 3: False})
        self.password = 0

    def set_u32(self, start, values):
        for i, v in enumerate(values):
            self.set_regs(start + 2 * i, [v >> 16 & 0xFFFF, v & 0xFFFF])

    def set_line(self):
        b = BAUDS.index(self.baud) + 3 if self.baud in BAUDS else 6
        p = PARITIES.index(self.parity) if self.parity in PARITIES else 0
        self.holding[3] = self.address << 8 | p << 6 | b

    def function(self, fc, frame):
        if fc in (3, 4):
            self.set_line()
        reply = super().function(fc, frame)
        if fc == 0x10 and len(frame) >= 9 and (frame[2] << 8 | frame[3]) == 3:
            r3 = self.holding[3]
            self.address = r3 >> 8
            self.baud = BAUDS[(r3 & 0x0F) - 3] if 3 <= (r3 & 0x0F) <= 7 else self.baud
            self.parity = PARITIES[(r3 >> 6) & 3] if (r3 >> 6) & 3 < 3 else self.parity
            self.set_line()
        if fc == 0x10 and len(frame) >= 9 and (frame[2] << 8 | frame[3]) in (0x0C, 0x0E, 0x10, 0x12, 0x70):
            pass        # energy cleared: the written zeros are stored
        return reply

    def custom(self, fc, frame):
        if fc == 0x7D:
            return bytes([self.address]) + frame[1:6] + bytes([self.password >> 8 & 0xFF, self.password & 0xFF])
        if fc == 0x7C and len(frame) >= 8:
            self.password = frame[6] << 8 | frame[7]
        if fc == 0x7A and len(frame) >= 6:
            self.holding[9] = frame[4] << 8 | frame[5]
        if fc in (0x7A, 0x7C, 0x16):
            return bytes([self.address]) + frame[1:6]
        return super().custom(fc, frame)


DEVICES = {
    "EX833I": lambda a: EX833(a, code=0xE081, name="EX833I"),
    "EX833II": lambda a: EX833(a, code=0xE082, name="EX833II"),
    "EX833III": lambda a: EX833(a, code=0xE083, name="EX833III"),
    "EX833IV": lambda a: EX833(a, code=0xE084, name="EX833IV"),
    "EX833V": lambda a: EX833(a, code=0xE836, name="EX833V"),
}
