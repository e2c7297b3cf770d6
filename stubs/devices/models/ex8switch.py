"""Device stand-in for the EX8-2 switch-output and EX8-4 switch-input power modules (FrmEX8,
drivers EX8SwitchOut2Driver and EX8SwitchIn4Driver).

Stands for the real module on the RS485 line or behind the program's TCP/UDP server: a Modbus RTU
register memory laid out as the drivers read and write it. Identity: marker E8 01 (enhanced
type), version 01.00, 250 V / 5 A ranges, ratios 1.
  0004 address, 0005 / 0006 RS485 / RS232 baud code (3..7 = 1200..19200): both start as the line
  the module runs on (the RS485 line); a parameter write moves it to the address and RS485 code
  0016 a write clears the maxima and minima: both become the present values at the clock's time
  0064 + 2i tariff period i: hour << 8 | minute (BCD), rate + 1
  0124 x8 total harmonic content V1 V2 V3 average, I1 I2 I3 average (0.01 %), from the spectra:
  012C + 34p voltage phase p: harmonics 2..31, odd and even distortion (0.01 %), crest factor
  (1/10000), telephone harmonic form factor (0.01 %); 0192 + 33p current phase p: harmonics
  2..31, odd and even distortion, K factor (1/10000)
  0200 / 0277 + 7q maximum / minimum of quantity q (U1 U2 U3 U12 U23 U31 I1 I2 I3 P Q S PF F and
  the P Q S demands): value, 20 << 8 | yy, month, day, hour, minute, second
  02EE over-limit flags of the nine alarm groups; 02EF + 8k alarm record k (nine): 恢复 << 8 |
  parameter code (FF: none), value, 20 << 8 | yy, month, day, hour, minute, second
"""
import math

from devbase import ModbusDevice


def u32(v):
    v = int(v) & 0xFFFFFFFF
    return [v >> 16, v & 0xFFFF]


def bcd(n):
    return (n // 10) << 4 | n % 10


class EX8SwitchDevice(ModbusDevice):
    name = "EX8"
    set_up = False
    CODES = {1200: 3, 2400: 4, 4800: 5, 9600: 6, 19200: 7}
    LIVE = [1, 2, 3, 5, 6, 7, 9, 10, 11, 17, 21, 25, 29, 0, 33, 34, 35]  # max/min: live at 0x100+

    def __init__(self, address=1, baud=9600, parity="n", inputs=2):
        super().__init__(address, baud, parity)
        # 0x00-0x08 search block; 0x04-0x1B parameter block (address, baud codes, ratios...)
        self.set_regs(0x00, [0xE801, 0x0100, 250, 50, address, 6, 6, 1, 1])
        # 0x0B-0x15: update 0.5 s, no pulse outputs, relays 1-2 level (1000 ms pulse), cycle 10 s,
        # backlight 30 min, password 0, demand period 15 min
        self.set_regs(0x09, [0x0000, 0x0000, 5, 0, 0, 0, 1000, 0, 1000, 10, 30, 0, 15])
        self.set_regs(0x18, [0, 1000, 0, 1000])               # relays 2-3 pulse settings
        # 0x20-0x2F energies, kWh = count * U0 * Ubb * I0 * Ibb / 6000000 (1250)
        regs = []
        for k in [1234.5, 12.3, 456.7, 7.8, 1246.8, 1222.2, 464.5, 448.9]:
            regs += u32(k * 6000000 / 1250)
        self.set_regs(0x20, regs)
        regs = []
        for k in [100.1, 1.2, 30.3, 0.4, 200.2, 2.3, 60.6, 0.7]:
            regs += u32(k * 6000000 / 1250)
        self.set_regs(0x50, regs)                             # switch-linked energies
        for i in range(8):                                    # tariff periods: hh, mm, rate+1
            self.set_regs(100 + 2 * i, [bcd(6 + 2 * i) << 8 | 0x30, (i % 4) + 1])
        regs = []
        for i in range(16):
            regs += u32(1000 + 10 * i)
        self.set_regs(0x74, regs)                             # rate energies
        self.set_regs(0xE0, [26, 12, 15, 8, 30, 0])           # clock: yy mm dd hh mm ss
        # 0x100-0x123: F 50 Hz, V 220 V, I 3 A, P 0.66 kW per phase, PF 0.94 ...
        v, i_, p, q, s = 8800, 6000, 5280, 1600, 5600
        self.set_regs(0x100, [5000, v, v, v, v, 15240, 15240, 15240, 15240, i_, i_, i_, i_, 100,
                              p, p, p, p, q, q, q, q, s, s, s, s, 9400, 9400, 9400, 9400,
                              120, 250, 0x0000, p, q, s])
        thd = []
        for p in range(3):                                    # voltage spectra, 0.01 %
            h = [600 // n + 10 * p if n % 2 else 10 + p for n in range(2, 32)]
            odd, even = self.rms(h[1::2]), self.rms(h[0::2])
            self.set_regs(0x12C + 34 * p, h + [odd, even, 14140 + 10 * p, 120 + 5 * p])
            thd.append(self.rms([odd, even]))
        thd.append(sum(thd) // 3)
        for p in range(3):                                    # current spectra, 0.01 %
            h = [1500 // n + 20 * p if n % 2 else 20 + p for n in range(2, 32)]
            odd, even = self.rms(h[1::2]), self.rms(h[0::2])
            self.set_regs(0x192 + 33 * p, h + [odd, even, 13500 + 100 * p])
            thd.append(self.rms([odd, even]))
        thd.append(sum(thd[4:]) // 3)
        self.set_regs(0x124, thd)                             # total harmonic content
        self.set_regs(0x09, [0x0000, 0x0000])                 # phase-angle display bits: slots 0-4
        self.set_regs(0x1F5, [0, 12000, 24000, 0, 12000, 24000, 3000, 3000])  # angles, 0.01 deg
        self.max_min(0x200, [v + v // 50 for v in self.live()], (26, 12, 14, 14, 20, 5))
        self.max_min(0x277, [v - v // 50 for v in self.live()], (26, 12, 15, 3, 10, 40))
        self.set_regs(0x2EE, [0x0005])                        # over-limit: groups 1 and 3
        records = [(0, 1, 10400, (26, 12, 14, 9, 12, 30)),   # V1 260 V 建立
                   (1, 1, 9600, (26, 12, 14, 9, 20, 5)),     # V1 240 V 恢复
                   (0, 9, 11000, (26, 12, 15, 7, 45, 10)),   # I1 5.5 A 建立
                   (0, 29, 8500, (26, 12, 15, 8, 2, 0))]     # PF 0.85 建立
        for k in range(9):
            if k < len(records):
                state, code, value, t = records[k]
                self.set_regs(0x2EF + 8 * k, [state << 8 | code, value, 20 << 8 | t[0]]
                              + list(t[1:]))
            else:
                self.set_regs(0x2EF + 8 * k, [0x00FF] + [0] * 7)
        self.coils.update({0: True, 1: False})
        self.discrete.update({k: k % 2 == 0 for k in range(inputs)})

    @staticmethod
    def rms(values):
        return int(round(math.sqrt(sum(v * v for v in values))))

    def live(self):
        return [self.holding[0x100 + q] for q in self.LIVE]

    def max_min(self, start, values, t):
        for q, v in enumerate(values):
            self.set_regs(start + 7 * q, [v, 20 << 8 | t[0]] + list(t[1:]))

    def function(self, fc, frame):
        if not self.set_up:                                   # both ports start as its line
            self.set_regs(0x05, [self.CODES.get(self.baud, 6)] * 2)
            self.set_up = True
        reply = super().function(fc, frame)
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        if fc == 0x10 and start == 0x04:
            self.address = self.holding[0x04] & 0xFF or self.address
            self.baud = {v: k for k, v in self.CODES.items()}.get(self.holding[0x05], self.baud)
        if fc == 0x10 and start <= 0x16 < start + (frame[4] << 8 | frame[5]):
            t = tuple(self.get_regs(0xE0, 6))
            self.max_min(0x200, self.live(), t)
            self.max_min(0x277, self.live(), t)
        # the clock is written as BCD bytes and read back as binary ones
        if fc == 0x10 and frame[2] << 8 | frame[3] == 0xE0:
            self.set_regs(0xE0, [int("%x" % (r & 0xFF)) for r in self.get_regs(0xE0, 6)])
        return reply


DEVICES = {
    "EX82": lambda address: EX8SwitchDevice(address, inputs=2),
    "EX84": lambda address: EX8SwitchDevice(address, inputs=4),
}
