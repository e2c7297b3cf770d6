"""Device stand-in for the EX8-015 and EX8-016 AC power modules (FrmEX8015, drivers EX8015 and
EX8016).

Stands for the real module on the RS485 line or behind the program's TCP/UDP server: a Modbus RTU
register memory laid out as the drivers read and write it, with a measurement block of 48
registers per route from register 32 (energies from register 57 of each block). Energy presets
come as function 0xF4, are stored in the route's energy words and are answered as a register
write (function 0x10 echo), the reply the drivers decode; a preset clears the energy's fraction
word and the totals (words 4 and 10) follow forward + reverse. Identity: "EX8-015"/"EX8-016",
version 1.2, 250 V / 5 A, ratios 1; register 4 holds the address and the line it runs on.
"""
from devbase import LineRegister, ModbusDevice


def u32(v):
    v = int(v) & 0xFFFFFFFF
    return [v >> 16, v & 0xFFFF]


def route_block(r, frac):
    """Words of one route: V, line V, I, P, Q, S, PF, per phase P/Q/S/PF, energies, exponents,
    sign flags, energy fractions, frequency."""
    v, lv, i_ = 22000 + 100 * r, 38100 + 100 * r, 30000 + 1000 * r     # ×10^2 V, ×10^0 A
    p, q, s = 19800 + 100 * r, 6000, 21000
    words = [v, v, v, lv, lv, lv, i_, i_, i_, p, q, s, 9400,
             p // 3, p // 3, p // 3, q // 3, q // 3, q // 3, s // 3, s // 3, s // 3, 9400, 9400, 9400]
    kwh = [1234.5 + r, 12.3, 1246.8 + r, 456.7, 7.8, 464.5]
    for k in kwh:
        words += u32(k * frac)
    words += [2 << 8 | 0, 0 << 8 | 0, 0 << 8 | 0]          # exponents U,I,P,Q,S; sign flags 0
    words += [1234, 0, 1234, 0, 0, 0]                      # energy fractions, 1/10000
    words += [5000]                                        # 50.00 Hz
    return words


class EX8015Device(LineRegister, ModbusDevice):
    name = "EX8015"

    def __init__(self, address=1, baud=9600, parity="n", model=0x8015, routes=3, frac=10):
        super().__init__(address, baud, parity)
        self.set_regs(0, [model, 0x0012, 250, 50, 0, 1, 1, 5, 60])
        for r in range(routes):
            self.set_regs(32 + 48 * r, route_block(r, frac))

    def custom(self, fc, frame):
        if fc == 0xF4 and len(frame) >= 17:
            # identifier 126 + 20 * route + 4 * kind; kinds 0-3 are energies 0, 1, 3, 4 (forward
            # and reverse active, forward and reverse reactive), two words each from register 57
            route, kind = divmod(frame[3] - 126, 20)
            base, n = 57 + 48 * route, (0, 1, 3, 4)[kind // 4]
            self.set_regs(base + 2 * n, [frame[13] << 8 | frame[14], frame[15] << 8 | frame[16]])
            self.holding[base + 15 + n] = 0
            for total in (2, 5):
                pair = [self.get_regs(base + 2 * k, 2) for k in (total - 2, total - 1)]
                self.set_regs(base + 2 * total, u32(sum(w[0] << 16 | w[1] for w in pair)))
                self.holding[base + 15 + total] = sum(self.get_regs(base + 13 + total, 2))
            return bytes([self.address, 0x10]) + frame[2:6]
        return super().custom(fc, frame)


DEVICES = {
    # EX8015 keeps its energies as counts: kWh = count * U0 * I0 * Ubb * Ibb / 7200000
    "EX8015": lambda address: EX8015Device(address, model=0x8015, routes=3, frac=7200000 / 1250),
    # EX8016 keeps them in tenths of a kWh plus a fraction word
    "EX8016": lambda address: EX8015Device(address, model=0x8016, routes=4, frac=10),
}
