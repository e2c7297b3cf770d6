"""Device stand-in: the HBDMSD60 six-channel DC/AC multi-circuit meter (HBDMSD60Driver).

Modbus RTU register map as the driver reads and writes it:
  0000 x16  address, baud code, voltage ratio (32 bit), six current ratios (32 bit each)
  0100 x8   parity code (10/20/40 = n/o/e, the form's order) in the low byte, U0, six I0
  0108      control word (display flags) in the low byte; 0109 energy clear
  1000 x30  channel 1 data; 3008/5008/7008/9008/B008 x21 channels 2..6 (from the currents on)
  2000+2000*(n-1) x17 forward energies, 2100+2000*(n-1) x16 reverse energies (32 bit, 1/10000)
Writes: FC10 at 0000 (normal parameters), custom FC 0x56 (one register, like FC10) at 0100
(parity, U0, I0), 0108 (control word) and 0109 (clear energy: 1 all, n + 1 channel n).
The low bytes of 0001 and 0100 report the line the meter is on; a new baud code (0001) or
parity code (0100) takes effect on the line after the write is acknowledged.
"""
import sys, os
sys.path.insert(0, os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
from devbase import ModbusDevice


def u32(v):
    return [v >> 16 & 0xFFFF, v & 0xFFFF]


class HBDMSD60(ModbusDevice):
    name = "HBDMSD60"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [address, 3] + u32(1) + sum((u32(r) for r in (1, 2, 5, 10, 20, 40)), []))
        self.set_regs(0x0100, [0x10, 250, 5, 5, 10, 20, 50, 100, 0x2C])
        # channel 1: voltages (0.1 V), then what every channel has: currents (0.01 A), P, Q, S
        # (0.01), power factors (0.001); channel 1 ends with the frequency (0.01 Hz)
        common = [500, 501, 499, 500, 2, 110, 111, 109, 330, 30, 31, 29, 90, 115, 116, 114, 345,
                  957, 958, 956, 957]
        self.set_regs(0x1000, [2201, 2203, 2199, 2201, 3811, 3809, 3812, 3811] + common + [5000])
        for n in range(2, 7):
            base = 0x1000 + 0x2000 * (n - 1) + 8
            self.set_regs(base, [c + n for c in common])
        for n in range(1, 7):
            z, f = 0x2000 + 0x2000 * (n - 1), 0x2100 + 0x2000 * (n - 1)
            self.set_regs(z, sum((u32(123456 * n + k * 1000) for k in range(8)), []) + [0])
            self.set_regs(f, sum((u32(2345 * n + k * 100) for k in range(8)), []))

    BAUDS = {0: 1200, 1: 2400, 2: 4800, 3: 9600, 5: 19200}
    PARITIES = {0x10: "n", 0x20: "o", 0x40: "e"}

    def custom(self, fc, frame):
        if fc == 0x56 and len(frame) >= 9:
            reg, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for i in range(count):
                self.holding[reg + i] = frame[7 + 2 * i] << 8 | frame[8 + 2 * i]
            if reg == 0x0109:
                which = self.holding[0x0109]  # 1 = every channel, n + 1 = channel n
                for n in range(1, 7):
                    if which in (1, n + 1):
                        for base in (0x2000, 0x2100):
                            self.set_regs(base + 0x2000 * (n - 1), [0] * 16)
            return bytes([self.address]) + frame[1:6]
        return super().custom(fc, frame)

    def function(self, fc, frame):
        self.holding[1] = self.holding[1] & 0xFF00 | {v: k for k, v in self.BAUDS.items()}.get(self.baud, 3)
        self.holding[0x0100] = self.holding[0x0100] & 0xFF00 | {v: k for k, v in self.PARITIES.items()}.get(self.parity, 0x10)
        reply = super().function(fc, frame)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 0:
            self.address = self.holding[0] or self.address
            self.baud = self.BAUDS.get(self.holding[1] & 0xFF, self.baud)
        if fc == 0x56 and (frame[2] << 8 | frame[3]) == 0x0100:
            self.parity = self.PARITIES.get(self.holding[0x0100] & 0xFF, self.parity)
        return reply


DEVICES = {"HBDMSD60": lambda address: HBDMSD60(address)}
