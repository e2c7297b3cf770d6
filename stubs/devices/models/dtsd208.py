"""Device stand-in: the DTSD208 three-phase rail meter (MIVOTIX_DTSD208Driver, FrmTest).

Modbus RTU register map as the driver reads it:
  0000 x7   clock, BCD in the low bytes: second, minute, hour, week, day, month, year
  0007      address (low byte);  0009 x4  Ubb, Ibb, U0, I0 (0007 x6 is the search)
  000D x4   display flags, pulse constant, password (3 bytes)
  0064 x2   baud code (4/8/16/32/64 = 600..9600), data bits<<8 | parity<<4 | stop bits (parity
            1/2/4 = n/e/o): the line the stand-in runs on
  0100 x22  energies;  016E x44 live data;  11E1 pulse output port (0-2)
Function 53 (model and version): version word (x1000) then 14 ASCII characters.
Writes: FC10 (0007, 0064, 0000, 000D, 0009, 11E1, A000 programming switch, 11E0 energy clear)
and FC06 (11E1) store and echo; a new address at 0007 and a new line at 0064 take effect
at once, and a write at 11E0 clears the energies.
Registers not set hold a plausible filler (1000 + register mod 100).
"""
import sys, os
sys.path.insert(0, os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
from devbase import ModbusDevice


def bcd(n):
    return (n // 10) << 4 | n % 10


class DTSD208(ModbusDevice):
    def __init__(self, address=1):
        super().__init__(address)
        self.set_regs(0x0000, [bcd(30), bcd(15), bcd(10), bcd(2), bcd(15), bcd(12), bcd(26)])
        self.set_regs(0x0007, [address, 0, 1, 1, 220, 5])
        self.set_regs(0x000D, [0x0003, 3200, 0x0012, 0x3456])
        self.set_regs(0x0064, [0x0040, 0x0811])  # 8 data bits, 1 stop bit
        self.set_regs(0x11E1, [1])

    CODES = {600: 4, 1200: 8, 2400: 16, 4800: 32, 9600: 64}
    PARITY = {"n": 1, "e": 2, "o": 4}

    def function(self, fc, frame):
        # 0064/0065: baud code and parity of the line the stand-in runs on
        self.holding[0x64] = self.holding[0x64] & 0xFF00 | self.CODES.get(self.baud, 64)
        self.holding[0x65] = self.holding[0x65] & 0xFF0F | self.PARITY.get(self.parity, 1) << 4
        if fc == 3 and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for r in range(start, start + count):
                self.holding.setdefault(r, 1000 + r % 100)
        reply = super().function(fc, frame)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 0x0007:
            self.address = self.holding[7] & 0xFF or self.address
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 0x0064:
            self.baud = {4: 600, 8: 1200, 16: 2400, 32: 4800, 64: 9600}.get(self.holding[0x64] & 0xFF, self.baud)
            self.parity = {1: "n", 2: "e", 4: "o"}.get(self.holding[0x65] >> 4 & 0xF, self.parity)
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 0x11E0:
            self.set_regs(0x0100, [0] * 22)
        return reply

    def custom(self, fc, frame):
        if fc == 0x53:
            return bytes([self.address, 0x53, 16, 0x04, 0x1A]) + b"DTSD208-3x220V"
        return super().custom(fc, frame)


DEVICES = {"LCDGDTSD208": lambda address: DTSD208(address)}
