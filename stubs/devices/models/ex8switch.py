"""Device stand-in for the EX8-2 switch-output and EX8-4 switch-input power modules (FrmEX8,
drivers EX8SwitchOut2Driver and EX8SwitchIn4Driver).

Stands for the real module on the RS485 line or behind the program's TCP/UDP server: a Modbus RTU
register memory laid out as the drivers read and write it. Identity: marker E8 01 (enhanced
type), version 01.00, 250 V / 5 A ranges, ratios 1, RS485 and RS232 at 9600 (code 6).
"""
from devbase import ModbusDevice


def u32(v):
    v = int(v) & 0xFFFFFFFF
    return [v >> 16, v & 0xFFFF]


class EX8SwitchDevice(ModbusDevice):
    name = "EX8"

    def __init__(self, address=1, baud=9600, parity="n", inputs=2):
        super().__init__(address, baud, parity)
        code = {1200: 3, 2400: 4, 4800: 5, 9600: 6, 19200: 7}.get(baud, 6)
        # 0x00-0x08 search block; 0x04-0x1B parameter block (address, baud codes, ratios...)
        self.set_regs(0x00, [0xE801, 0x0100, 250, 50, address, code, code, 1, 1])
        self.set_regs(0x09, [0x00FF, 0x0000, 5, 10, 60, 0, 0, 15 * 60 // 60])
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
            self.set_regs(100 + 2 * i, [(0x06 + 2 * i) << 8, (i % 4) + 1])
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
        self.set_regs(0x124, [150, 230, 180, 210, 90, 160, 140, 200])   # harmonics, 0.01 %
        self.set_regs(0x09, [0x0000, 0x0000])                 # phase-angle display bits: slots 0-4
        self.set_regs(0x1F5, [0, 12000, 24000, 0, 12000, 24000, 3000, 3000])  # angles, 0.01 deg
        self.set_regs(0x200, [8900 + k for k in range(0x77)])            # maxima
        self.set_regs(0x277, [8700 + k for k in range(0x77)])            # minima
        self.coils.update({0: True, 1: False})
        self.discrete.update({k: k % 2 == 0 for k in range(inputs)})

    def function(self, fc, frame):
        reply = super().function(fc, frame)
        # the clock is written as BCD bytes and read back as binary ones
        if fc == 0x10 and frame[2] << 8 | frame[3] == 0xE0:
            self.set_regs(0xE0, [int("%x" % (r & 0xFF)) for r in self.get_regs(0xE0, 6)])
        return reply


DEVICES = {
    "EX82": lambda address: EX8SwitchDevice(address, inputs=2),
    "EX84": lambda address: EX8SwitchDevice(address, inputs=4),
}
