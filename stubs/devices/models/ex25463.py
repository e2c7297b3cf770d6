"""Device stand-in for the EX2-5463 analog acquisition module (FrmEX2, driver EX25463).

Stands for the real module on the RS485 line or behind the program's TCP/UDP server: a Modbus RTU
register memory laid out as EX25463.vb reads and writes it. Identity: EX2 marker E2, type 00
("EX2-Z"), version 1.2, 250 V / 5 A ranges, ratios 1. Register 0004 is address << 8 | parity << 6
| baud code (3..7 = 1200..19200; parity 0/1/2/3 = n/e/o/n,8,2): the line the module runs on; a
parameter write there moves it once acknowledged.
"""
from devbase import LineRegister, ModbusDevice


def u32(v):
    v = int(v) & 0xFFFFFFFF
    return [v >> 16, v & 0xFFFF]


class EX25463Device(LineRegister, ModbusDevice):
    name = "EX25463"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        # 0x00-0x0A: what the single search reads
        self.set_regs(0x00, [0xE200, 0x0012, 250, 50, address << 8 | 0x06, 1, 1,
                             50 << 8 | 60, 0x0103, 0x0001, 0x0003, 0x0000])
        # 0x0C-0x17: six energy counters, kWh = count * U0 * Ubb / 10800000 (U0 250, Ubb 1)
        kwh = [1234.5, 12.3, 456.7, 7.8, 1246.8, 464.5]
        regs = []
        for k in kwh:
            regs += u32(k * 10800000 / 250)
        self.set_regs(0x0C, regs)
        self.set_regs(0x18, [0x0000, 0x1234, 0x5678])          # 645 address 000012345678
        self.set_regs(0x1B, [0x2612, 0x1508, 0x3000])          # clock, BCD: 26-12-15 08:30:00
        self.set_regs(0x20, [0xA07F, 0x0A05, 0x0500])          # relay 0 settings
        self.set_regs(0x23, [0x0003, 0x1400, 0x0A00])          # relay 1 settings
        # 0x28-0x37: upper limits (U, I, P, Q, S, PF, F), spare, lower limits
        self.set_regs(0x28, [11000, 12000, 11000, 11000, 11000, 9900, 5500, 0,
                             7000, 1000, 0, 0, 0, 5000, 4500, 0])
        # 0x48-0x4E: U 220 V, I 3 A, P 0.66 kW, Q 0.2 kvar, S 0.7 kVA, PF 0.94, F 50 Hz
        self.set_regs(0x48, [8800, 6000, 5280, 1600, 5600, 9400, 5000])
        self.set_regs(0x54, [0x0001, 0x0002, 0x8001, 0x0000])  # alarm display words
        self.coils.update({0: True, 1: False})
        self.discrete.update({0: True, 1: True})

    def function(self, fc, frame):
        reply = super().function(fc, frame)
        # writing FF FF FF FF to 0x26 clears the alarm display
        if fc == 0x10 and frame[2] << 8 | frame[3] == 0x26:
            self.set_regs(0x54, [0, 0, 0, 0])
        return reply


DEVICES = {"EX25463": lambda address: EX25463Device(address)}
