"""Stand-in for the DDSD-113-80 single-phase energy meter (driver DDSD11380.vb, form FrmDDSD113).

Modbus RTU slave.  Registers as the driver reads them:
  0x0000 x6  energy: combined / forward / reverse active, 32-bit, 0.01 kWh
  0x0006 x7  voltage 0.1 V, current 32-bit 0.001 A, active power 32-bit 0.0001 kW,
             power factor 0.001, frequency 0.01 Hz
  0x01F4 x7  clock year..second (the 7-register read and FC10 write carry BCD; the single-field
             FC06 writes and reads use the registers as they come)
  0x01FB     address (also the search register), 0x0226 baud code (0x08 1200 .. 0x40 9600, 0x80
             19200): the line the meter is on; a write moves it there
  0x0227     write clears the energy registers
"""
import datetime

from devbase import ModbusDevice


def bcd(v):
    return (v // 10) << 4 | v % 10


class DDSD11380(ModbusDevice):
    name = "DDSD11380"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [0, 12345, 0, 12000, 0, 345])
        self.set_regs(0x0006, [2203, 0, 5012, 0, 11043, 953, 5001])
        n = datetime.datetime.now()
        self.set_regs(0x01F4, [bcd(n.year % 100), bcd(n.month), bcd(n.day), bcd(n.isoweekday() % 7),
                               bcd(n.hour), bcd(n.minute), bcd(n.second)])
        self.set_regs(0x01FB, [address])
        self.set_regs(0x0226, [0x40])

    BAUDS = {0x08: 1200, 0x10: 2400, 0x20: 4800, 0x40: 9600, 0x80: 19200}

    def function(self, fc, frame):
        self.holding[0x0226] = {v: k for k, v in self.BAUDS.items()}.get(self.baud, 0x40)
        reply = super().function(fc, frame)
        if fc in (6, 0x10) and (frame[2] << 8 | frame[3]) == 0x0227:
            self.set_regs(0x0000, [0] * 6)
        if fc in (6, 0x10) and (frame[2] << 8 | frame[3]) == 0x01FB:
            self.address = self.holding[0x01FB] & 0xFF
        if fc in (6, 0x10) and (frame[2] << 8 | frame[3]) == 0x0226:
            self.baud = self.BAUDS.get(self.holding[0x0226], self.baud)
        return reply


DEVICES = {"DDSD11380": lambda address=1: DDSD11380(address)}
