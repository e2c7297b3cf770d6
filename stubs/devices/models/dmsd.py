"""Device stand-in: the LCDGDMSD60 (six current channels) and MIVOTIX4A (four) multi-circuit
meters, as MIVOTIX_DMSD60Driver and MIVOTIX_4ADriver read and write them (one register map).

  0000      address (low byte)          0001 x3  clock, BCD bytes yy mm dd hh mi ss
  0004 x2   baud code (2..6 = 1200..19200, on the 4A 1..5), data bits, parity<<4 | stop bits
            (parity 1/2/4 = n/e/o): the line the meter is on; a write there (FC10, the 4A's
            FC06) moves it once acknowledged
  0006 x7   voltage ratio, current ratios 1..6     000D  energy clear (channel+1, 1 = all)
  0010 x7   voltage range, current ranges 1..6     0098  display flags (low byte)
  0000 x23 (x21 on the 4A) the search: all of the above at once
  1000 x37  state, time, frequency, voltages and channel 1; 1008+29n x29 channel n+1
            (currents, S, P, Q, five energies at +15 (32 bit, 1/100), power factors)
  1100 x50 / 1106+44n x44 extended data; 120E+10n x10 extended energies
  2000+61n / 3000+61n x61 (+41n x41 on the 4A) frozen records of n+1 days / months before
            the clock's 26-12-15: the yy mm they fall in, then five energies a channel
  4000 x2   power-loss count, alarm bits;   5000+30n x30 per-phase energies;
  6000+16n x16 single-phase data (4A)
Writes: FC06/FC10 store and echo.
"""
import sys, os
sys.path.insert(0, os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
from devbase import ModbusDevice


def u32(v):
    return [v >> 16 & 0xFFFF, v & 0xFFFF]


def bcd(n):
    return (n // 10) << 4 | n % 10


class DMSD(ModbusDevice):
    name = "DMSD"
    channels = 6

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [address, bcd(26) << 8 | bcd(12), bcd(15) << 8 | bcd(8),
                               bcd(30) << 8 | 0, 5, 8 << 8 | 0x11,
                               1, 10, 20, 30, 40, 50, 60, 0, 0, 0,
                               220, 5, 5, 10, 10, 20, 20])
        self.holding[0x0098] = 0x2B
        self.set_regs(0x1000, [0, 0, 0, 0, 5000, 2201, 2203, 2199])
        for n in range(6):
            base = 0x1008 + 29 * n
            k = n + 1
            self.set_regs(base, [500 + k, 501 + k, 499 + k, 3300, 1100, 1101, 1099,
                                 3200, 1066, 1067, 1065, 800, 266, 267, 265]
                          + sum((u32(v) for v in (1234500 * k, 1200000 * k, 34500 * k, 98700 * k, 1200 * k)), [])
                          + [97, 97, 96, 98])
        self.set_regs(0x1100, sum((u32(v) for v in [220100, 220300, 219900] + [5010, 5020, 4990] + [1100 + i for i in range(19)]), []))
        for n in range(6):
            self.set_regs(0x120E + 10 * n, sum((u32(v) for v in (1234500, 1200000, 34500, 98700, 1200)), []))
        size = 1 + 10 * self.channels
        for r in range(31):
            energies = sum((u32(100000 + 1000 * i + r) for i in range(5 * self.channels)), [])
            self.set_regs(0x2000 + size * r, [bcd(26) << 8 | bcd(12 if r < 14 else 11)] + energies)
            if r < 12:
                self.set_regs(0x3000 + size * r, [bcd(26) << 8 | bcd(11 - r) if r < 11 else bcd(25) << 8 | bcd(12)] + energies)
        self.set_regs(0x4000, [3, 0x0105])
        for n in range(6):
            self.set_regs(0x5000 + 30 * n, sum((u32(410000 + 1000 * i + n) for i in range(15)), []))
            self.set_regs(0x6000 + 16 * n, [2201, 500 + n, 1100, 1066, 266, 97] + [0] * 10)

    BAUDS = {2: 1200, 3: 2400, 4: 4800, 5: 9600, 6: 19200}
    PARITIES = {1: "n", 2: "e", 4: "o"}

    def function(self, fc, frame):
        self.holding[4] = {v: k for k, v in self.BAUDS.items()}.get(self.baud, 5)
        parity = {v: k for k, v in self.PARITIES.items()}.get(self.parity, 1)
        self.holding[5] = self.holding[5] & 0xFF0F | parity << 4
        reply = super().function(fc, frame)
        reg = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        if fc in (6, 0x10) and reg == 4:
            self.baud = self.BAUDS.get(self.holding[4], self.baud)
            self.parity = self.PARITIES.get(self.holding[5] >> 4 & 0x0F, self.parity)
        if fc == 6 and reg == 0x000D:
            which = self.holding[0x000D]
            for n in range(6):
                if which == 1 or which == n + 2:
                    self.set_regs(0x1008 + 29 * n + 15, [0] * 10)
        if fc in (6, 0x10) and reg == 0:
            self.address = self.holding[0] & 0xFF or self.address
        return reply


class DMSD4A(DMSD):
    name = "MIVOTIX4A"
    channels = 4
    BAUDS = {1: 1200, 2: 2400, 3: 4800, 4: 9600, 5: 19200}


DEVICES = {"LCDGDMSD60": lambda address: DMSD(address),
           "MIVOTIX4A": lambda address: DMSD4A(address)}
