"""Device stand-in for the EX8-017 and EX8-018 AC sampling and control modules (FrmEX8017,
drivers EX8017 and EX8018).

Stands for the real module on the RS485 line or behind the program's TCP/UDP server: a Modbus RTU
register memory laid out as EX8018.vb reads and writes it. Identity block at 0 (model, version 1.2,
250 V, address and the line it runs on at register 4, ratios, display times, wiring, current
directions, four routes' current ranges and ratios, supply indication); a measurement block of 47
registers per route from 0x20 (stride 0x30); consumption blocks of 24 values (3 registers each) per
route at (3 + route) << 8 + 80 * kind; relay settings at 0x100/0x102, control words at
0x104/0x107/0x10A, alarm limits at 0x111, alarm words at 0x19. Energy writes come as function 0xF4,
laid out as a register write, and are stored and echoed. report() gives the frame the module sends
by itself (function 0x67) when an alarm changes (devsim sends it on SIGUSR1), marking the alarms
that differ from those it held; its answer from the program is taken silently.
"""
import os
import sys

sys.path.insert(0, os.path.dirname(os.path.abspath(__file__)))
from devbase import LineRegister, ModbusDevice, crc16  # noqa: E402
from ex8015 import route_block  # noqa: E402


def u32(v):
    v = int(v) & 0xFFFFFFFF
    return [v >> 16, v & 0xFFFF]


class EX8018Device(LineRegister, ModbusDevice):
    name = "EX8018"

    def __init__(self, address=1, baud=9600, parity="n", model=0x8018):
        super().__init__(address, baud, parity)
        ident = [model, 0x0012, 250, 5, 0, 1, 1, 1, 60, 0, 0x0FFF]
        ident += [1000, 1, 1000, 1, 1000, 1, 1000, 1]        # routes 1-4: 100 A, ratio 1
        ident += [0] * (31 - len(ident)) + [1]               # 0x1F: supply indication, mains
        self.set_regs(0, ident)
        self.set_regs(0x19, [0x0005, 0x0000, 0x0000])        # alarm words: bits 0 and 2 raised
        for r in range(4):
            self.set_regs(0x20 + 0x30 * r, route_block(r, 10))
            for kind in range(3):                            # total, mains, generator
                regs = []
                for n in range(24):
                    value = 100 * (kind + 1) + 10 * r + n / 10
                    regs += u32(value * 10) + [0]
                self.set_regs((3 + r) << 8 | 80 * kind, regs)
        self.set_regs(0x100, [50 << 8 | 0x02, 10 << 8 | 20, 30 << 8 | 0x05, 0 << 8 | 0])
        self.set_regs(0x104, [0x0007, 0x0000, 0x0000, 0x0003, 0x0000, 0x0000, 0x0001, 0, 0, 10 << 8 | 3])
        self.set_regs(0x111, [264, 242, 198, 110 + 0, 90, 10] + [500, 5] * 10 + [0])
        self.coils.update({0: True, 1: False})
        self.discrete.update({k: k % 3 != 2 for k in range(14)})

    def custom(self, fc, frame):
        if fc == 0xF4 and len(frame) >= 7:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for i in range(count):
                self.holding[start + i] = frame[7 + 2 * i] << 8 | frame[8 + 2 * i]
            return bytes([self.address]) + frame[1:6]
        if fc == 0x67:
            return None                                       # the program's answer to report()
        return super().custom(fc, frame)

    def report(self, state=(0x0007, 0, 0)):
        """The frame the module sends by itself when its alarms take these states: address, 0x67,
        three words of the alarms that differ from those it held, three words of alarm states,
        CRC. The states are also what a later read returns."""
        changed = [a ^ b for a, b in zip(self.get_regs(0x19, 3), state)]
        self.set_regs(0x19, list(state))
        body = bytes([self.address, 0x67])
        for w in list(changed) + list(state):
            body += bytes([w >> 8 & 0xFF, w & 0xFF])
        return body + crc16(body)


DEVICES = {
    "EX8017": lambda address: EX8018Device(address, model=0x8017),
    "EX8018": lambda address: EX8018Device(address, model=0x8018),
}
