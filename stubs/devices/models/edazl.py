"""Device stand-in: the EDAZL-2B/4B/5B/6B energy data collectors (EDAZL2BDriver,
EDAZL4BDriver), and the DDSD113, DDSD114 and DDSY115 single-phase rail meters
(MIVOTIX_DDSD113Driver, MIVOTIX_DDSD114Driver, MIVOTIX_DDSY115Driver) that share FrmEDAZL.

EDAZL (Modbus RTU):
  0000 x12  two model letters, route count<<8 | version, address<<8 | parity<<6 | baud code
            (the stand-in's own line settings),
            645 address (3 regs), store time, display time, U0 (0008), I0, Ubb, Ibb
  0001      route count and its step (SetLS writes it with FC 0xF4)
  4B/5B/6B: 000C pulse output (high byte)    000E x3 clock (BCD)   000E+8(g-1) x8 error clock g
  0011 x32 / 0031 x16 live data of routes 1-4 / 5-6 (8 registers a route); 0011 x47 energies
  2B: 000C data check, 000D clock error count, 000E+8(g-1) x8 error clock g (count, flags, then
  the outer and inner clock, 7 BCD bytes each: yy mm weekday dd hh mi ss as FrmEDAZL's rows
  read them); 0028 x3 clock (BCD);
  002B x14 voltages, currents, powers of routes 1-2, then 0031 x8 forward 1, forward 2,
  reverse 1, reverse 2 energies (32-bit counts); I0 (0009) is set with FC 0xF4
  Writes: FC10 stores and echoes; FC 0xF4 (one register) and FC 0x57 (one energy: "+" forward
  / "-" reverse, route digit, 4-byte count) store and echo.
DDSD113/114, DDSY115: FC03/FC10 over a register memory; each model's identity registers as its
driver's search decodes them. Registers not set hold a plausible filler (0100 + register mod 50).
The DDSD113's clock is at 0009 x3 (BCD) and its energies at 000C x12 (forward, reverse active,
forward, reverse reactive, then the totals, which it reads as forward + reverse).
0004 holds address<<8 | parity<<6 | baud code (the line the meter is on; a write moves it there);
the DDSD114's 0005 low byte is its infrared line (1200 e by default): on that line it answers
after the echo of the request, as an infrared head sends it back.
"""
import sys, os
sys.path.insert(0, os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
from devbase import ModbusDevice


def bcd(n):
    return (n // 10) << 4 | n % 10


class Filled(ModbusDevice):
    def function(self, fc, frame):
        if fc == 3 and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for r in range(start, start + count):
                self.holding.setdefault(r, 0x0100 + r % 50)
        return super().function(fc, frame)


class EDAZL(Filled):
    def __init__(self, address=1, letters=b"4B", routes=4):
        super().__init__(address, 9600, "n")
        self.set_regs(0x0000, [letters[0] << 8 | letters[1], routes << 8 | 0x12, address << 8 | 0x06,
                               0x0000, 0x0000, 0x0001, 15, 5, 250, 100, 1, 1])
        self.layout()

    def layout(self):
        self.holding[0x000C] = 0x0100
        self.set_regs(0x000E, [bcd(26) << 8 | bcd(12), bcd(15) << 8 | bcd(8), bcd(30) << 8 | 0])
        # route n at 0011 + 8(n-1): voltage, current, power (ratios of the ranges, 1/10000),
        # forward and reverse energy (32-bit counts, kWh = count * U0*I0*Ubb*Ibb / 10800000)
        for n in range(6):
            fwd, rev = 432000 * (n + 1), 4320 * (n + 1)
            self.set_regs(0x0011 + 8 * n, [8800 + n, 1000 + n, 880, fwd >> 16, fwd & 0xFFFF, rev >> 16, rev & 0xFFFF, 0])

    # the line settings as the search and parameter replies code them (register 0002, low byte)
    CODES = {300: 1, 600: 2, 1200: 3, 2400: 4, 4800: 5, 9600: 6, 19200: 7, 38400: 8}
    PARITY = {"n": 0, "e": 1, "o": 2}

    def function(self, fc, frame):
        line = self.PARITY.get(self.parity, 0) << 6 | self.CODES.get(self.baud, 6)
        self.holding[2] = self.holding.get(2, 0) & 0xFF00 | line
        reply = super().function(fc, frame)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 2:
            # a new address and line settings take effect once acknowledged
            self.address = self.holding[2] >> 8 or self.address
            code, par = self.holding[2] & 0x0F, self.holding[2] >> 6 & 3
            self.baud = {v: k for k, v in self.CODES.items()}.get(code, self.baud)
            self.parity = {v: k for k, v in self.PARITY.items()}.get(par, self.parity)
        return reply

    def energy(self, sign, route):
        return 0x0011 + 8 * (route - 1) + (3 if sign == 0x2B else 5)

    def custom(self, fc, frame):
        if fc in (0xF4, 0x57):
            if fc == 0xF4 and len(frame) >= 9:
                self.holding[frame[2] << 8 | frame[3]] = frame[7] << 8 | frame[8]
            if fc == 0x57 and len(frame) >= 10:
                self.set_regs(self.energy(frame[2], frame[3] - 0x30), [frame[6] << 8 | frame[7], frame[8] << 8 | frame[9]])
            return bytes([self.address]) + frame[1:6]
        return super().custom(fc, frame)


class EDAZL2B(EDAZL):
    def __init__(self, address=1):
        super().__init__(address, b"2B", 2)

    def layout(self):
        self.set_regs(0x000C, [0x5A3C, 1])
        # error clock groups 1-3: one clock error in group 1; the outer and inner clocks
        clock = [0x26, 0x12, 0x02, 0x15, 0x05, 0x12, 0x30]
        for g in range(3):
            data = [1 if g == 0 else 0, 0x01 if g == 0 else 0] + clock + clock
            self.set_regs(0x000E + 8 * g, [data[i] << 8 | data[i + 1] for i in range(0, 16, 2)])
        self.set_regs(0x0028, [bcd(26) << 8 | bcd(12), bcd(15) << 8 | bcd(8), bcd(30) << 8 | 0])
        # voltage, current, power (ratios of the ranges, 1/10000), then the energies as the 4B's
        self.set_regs(0x002B, [8800, 8801, 1000, 1001, 880, 880])
        for n in range(2):
            fwd, rev = 432000 * (n + 1), 4320 * (n + 1)
            self.set_regs(self.energy(0x2B, n + 1), [fwd >> 16, fwd & 0xFFFF])
            self.set_regs(self.energy(0x2D, n + 1), [rev >> 16, rev & 0xFFFF])

    def energy(self, sign, route):
        return 0x0031 + 2 * (route - 1) + (0 if sign == 0x2B else 4)


class DDSD(Filled):
    """Search (0000): DDSD113 x7 = code (2 regs), U0, I0*10, address<<8, Ubb, Ibb;
    DDSD114/DDSY115 x8 = "DG", model (14 / 0x0F)<<8 | version*100, U0, I0*10, address<<8, -,
    Ubb, Ibb."""

    def __init__(self, address=1, model=113):
        super().__init__(address, 9600, "n")
        self.model, self.infrared = model, False
        if model == 113:
            self.set_regs(0x0000, [0x0113, 0x2011, 220, 50, address << 8, 1, 1])
            self.set_regs(0x0009, [bcd(26) << 8 | bcd(12), bcd(15) << 8 | bcd(8), bcd(30) << 8 | 0])
            self.set_regs(0x000C, [0, 43200, 0, 864, 0, 8640, 0, 432])
        else:
            self.set_regs(0x0000, [0x4447, (14 if model == 114 else 0x0F) << 8 | 120, 220, 50,
                                   address << 8, 0x43 if model == 114 else 0, 1, 1])

    def line(self, code):
        return ({v: k for k, v in EDAZL.CODES.items()}.get(code & 0x0F),
                {v: k for k, v in EDAZL.PARITY.items()}.get(code >> 6 & 3))

    def hears(self, baud, parity):
        wired = super().hears(baud, parity)
        self.infrared = self.model == 114 and not wired and self.line(self.holding[5]) == (baud, parity.lower()[:1])
        return wired or self.infrared

    def handle(self, data):
        reply = super().handle(data)
        return data + reply if reply and self.infrared else reply

    def function(self, fc, frame):
        self.holding[4] = self.address << 8 | EDAZL.PARITY.get(self.parity, 0) << 6 | EDAZL.CODES.get(self.baud, 6)
        if self.model == 113:
            e = [self.holding[r] << 16 | self.holding[r + 1] for r in range(0x000C, 0x0014, 2)]
            self.set_regs(0x0014, [(e[0] + e[1]) >> 16, e[0] + e[1], (e[2] + e[3]) >> 16, e[2] + e[3]])
        reply = super().function(fc, frame)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 4:
            # a new address and line settings take effect once acknowledged
            self.address = self.holding[4] >> 8 or self.address
            baud, parity = self.line(self.holding[4])
            self.baud, self.parity = baud or self.baud, parity or self.parity
        return reply


DEVICES = {
    "EDAZL4B": lambda a: EDAZL(a, b"4B", 4),
    "EDAZL5B": lambda a: EDAZL(a, b"5B", 6),
    "EDAZL6B": lambda a: EDAZL(a, b"6B", 6),
    "EDAZL2B": lambda a: EDAZL2B(a),
    "DDSD113": lambda a: DDSD(a, 113),
    "LCDGDDSD114": lambda a: DDSD(a, 114),
    "DDSY115": lambda a: DDSD(a, 115),
}
