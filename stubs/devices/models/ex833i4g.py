"""EX833I4G and EX8013 device stand-ins: AC measuring modules with a 4G link (drivers EX833_I_4G,
EX8013Driver; form FrmEX833I4G).

Modbus RTU over a register memory, laid out as the drivers read it:
  0-5 identity: model code (E081 for EX833I4G, E013 for EX8013), U0 (250 V), I0 x10 (5.0 A),
      address in the high byte of 3 with the baud/parity code (PP00BBBB, baud code = index + 3)
      in its low byte, Ubb, Ibb; 3-7 parameters (ReadPara / SetPara with 0x10, which moves the
      device to the new address, baud and parity); 1-5 ranges and ratios
  0x0C energy: 2 u32 (EX833I4G) or 3 u32 (EX8013) counts
  0x40 readings, raw / 10000 of the range (10 for EX833I4G, 28 for EX8013)
  0x64 alarm flags (EX8013)
  0x00 with FC 03 or 04 and 16 / 24 registers: the extended readings (FC 03 with 6: identity)
Work-mode frame "JY": 4A 59 addr cmd 02 d5 d6 sum 0D (cmd 02 read, 01 set; sum of bytes 0-6);
the reply is 6A 4F addr cmd 02 m0 m1 sum 0D with 00 00 for burst mode and 00 01 for query mode.
"""
from devbase import ModbusDevice

BAUDS = [1200, 2400, 4800, 9600, 19200]
PARITIES = ["n", "e", "o"]
READINGS = [8800, 8810, 8790, 15240, 15250, 15230, 6000, 6020, 5980, 1760,
            1730, 5600, 9500, 5000, 5280, 5280, 5280, 1730, 1730, 1730, 5600, 5600, 5600,
            9500, 9500, 9500, 120, 150]


class EX833I4G(ModbusDevice):
    def __init__(self, address=1, baud=9600, parity="n", code=0xE081, name="EX833I4G"):
        super().__init__(address, baud, parity)
        self.name = name
        self.mode = 1                                       # query mode
        self.set_regs(0, [code, 250, 50, 0, 1, 1, 100 << 8, 30 << 8])   # cycle 1000 ms, backlight 30 s
        self.set_regs(0x40, READINGS)
        self.set_u32(0x0C, [86400000, 1000000, 43200000])   # about 10000, 115.7, 5000 kWh
        self.set_regs(0x64, [0x0001, 0x0004])
        # extended readings (query mode), raw / 10000 * 10 ^ exponent, PF / 1000, F / 100, energy
        # u32 / 1000 kWh. EX833I4G: Ua Ub Uc Ia Ib Ic P Q PF F, U|I exponents, P exponent|signs,
        # 2 energies; EX8013: Ua Ub Uc Ia Ib Ic P1-3 PF1-3 F, U|I1 exponents, I2|I3, signs|P1,
        # P2|P3, 0, 3 energies. 220.0 V, 3.000 A, 1980 W / 650 var (627 W a channel), 0.950, 50 Hz
        if code == 0xE013:
            ext = [22000, 22010, 21990, 30000, 30100, 29900, 6270, 6290, 6250, 950, 950, 950, 5000,
                   2 << 8, 0, 3, 3 << 8 | 3, 0]
            energy = [10000000, 115700, 5000000]
        else:
            ext = [22000, 22010, 21990, 30000, 30100, 29900, 19800, 6500, 950, 5000, 2 << 8, 3 << 8]
            energy = [10000000, 115700]
        ext += [w for v in energy for w in (v >> 16, v & 0xFFFF)]
        self.set_regs(0x00, ext, self.inputs)

    def set_u32(self, start, values):
        for i, v in enumerate(values):
            self.set_regs(start + 2 * i, [v >> 16 & 0xFFFF, v & 0xFFFF])

    def set_line(self):
        b = BAUDS.index(self.baud) + 3 if self.baud in BAUDS else 6
        p = PARITIES.index(self.parity) if self.parity in PARITIES else 0
        self.holding[3] = self.address << 8 | p << 6 | b

    def handle(self, data):
        if len(data) >= 9 and data[0] == 0x4A and data[1] == 0x59:
            if sum(data[:7]) % 256 != data[7] or data[2] not in (self.address, 0):
                return None
            if data[3] == 0x01:
                self.mode = data[6] & 1
            out = bytes([0x6A, 0x4F, self.address, data[3], 0x02, 0x00, self.mode])
            return out + bytes([sum(out) % 256, 0x0D])
        return super().handle(data)

    def function(self, fc, frame):
        if fc == 3 and len(frame) >= 6 and frame[2:4] == b"\x00\x00" and frame[5] in (16, 24):
            frame = bytes([frame[0], 4]) + frame[2:]        # extended readings by FC 03 too
            return bytes([self.address, 3]) + super().function(4, frame)[2:]
        if fc in (3, 4):
            self.set_line()
        reply = super().function(fc, frame)
        if fc == 0x10 and len(frame) >= 9 and (frame[2] << 8 | frame[3]) == 3:
            r3 = self.holding[3]
            self.address = r3 >> 8
            self.baud = BAUDS[(r3 & 0x0F) - 3] if 3 <= (r3 & 0x0F) <= 7 else self.baud
            self.parity = PARITIES[(r3 >> 6) & 3] if (r3 >> 6) & 3 < 3 else self.parity
        return reply


DEVICES = {
    "EX833I4G": lambda a: EX833I4G(a, code=0xE081, name="EX833I4G"),
    "EX8013": lambda a: EX833I4G(a, code=0xE013, name="EX8013"),
}
