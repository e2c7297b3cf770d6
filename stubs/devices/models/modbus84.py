"""Device stand-in: the 84-way (MODBUS84) and 60/30-way (MODBUS60, MODBUS30) power-distribution
monitors that Frm84 tests through the Modbus84 and Modbus60 drivers.

Stand-in for the real modules, which can't be had here. Modbus RTU over a register memory (see
devbase.ModbusDevice), laid out as the drivers read it:
  0000 U0x10, 0001 I0x10, 0002.. out-line current ranges x10, 0056..0058 clock (BCD),
  0059 version, 005A model code (60/30 only), 0063 pulse type, 0064 address,
  0065..006C four ports (baud code, 08 | parity 10/20/40), 006D/006E Ubb/Ibb,
  006F.. out-line CT ratios, 00C3 CT-multiply flags, 00D2.. out-line voltages,
  012B switch-module link state (bit = 0 is OK), 0120.. harmonics (60/30), 012C.. incoming
  electrical values (32-bit, as the 135/159-byte decoders read them), 016D.. switch states
  (016E relay), 017C.. out-line data blocks, 0640/064E demand (60/30), 0727.. zero masking,
  076C.. out-line voltages x100 (60/30).
Port 1 (0064 address, 0065/0066) is the line the device runs on; a write there moves it.
Other framings: 0x13/0x12 frozen data: the device holds one record an hour for the FROZEN hours
up to its start (time + incoming total and 84 out-line energies), 0x13 answers record n (1 = the
newest), 0x12 the record of the hour asked; 0x75 clear energy (incoming and out-line), 0x05 on
coil 0 switches the relay register 016E.
"""
import time
from devbase import ModbusDevice


BAUDS = [600, 1200, 2400, 4800, 9600]   # the catalogue's list, code = index + 2
PARITY_CODE = {"n": 0x10, "o": 0x20, "e": 0x40}
FROZEN = 48


def bcd(n):
    return (n // 10) << 4 | n % 10


class Meter84(ModbusDevice):
    name = "MODBUS84"
    lines = 84
    model_code = 0

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        h = self.set_regs
        h(0x0000, [2500, 50])                        # 250 V, 5 A
        h(0x0002, [50] * 84)                         # out-line current ranges 5.0 A
        t = time.localtime()
        h(0x0056, [bcd(t.tm_year % 100) << 8 | bcd(t.tm_mon), bcd(t.tm_mday) << 8 | bcd(t.tm_hour),
                   bcd(t.tm_min) << 8 | bcd(t.tm_sec)])
        h(0x0059, [0x0102])                          # version V01.02
        if self.model_code:
            h(0x005A, [self.model_code])
        h(0x0063, [0, address])                      # pulse type, address
        h(0x0065, [6, 0x0810] * 4)                   # four ports: 9600 (code 6), n,8,1
        h(0x006D, [1, 20])                           # Ubb, Ibb
        h(0x006F, [20] * 84)                         # out-line CT ratios
        h(0x00C3, [0b0101])
        h(0x00D2, [0x1515] * 14)                     # out-line voltage codes, three 2-bit codes a byte (all 1)
        h(0x012B, [0])                               # both switch-module links OK
        self.put32(0x0120, [231, 232, 230])          # voltage THD x100 (60/30 layout)
        self.put32(0x0126, [3100, 2900, 3000])       # current THD x1000
        self.reinit_incoming()
        h(0x016D, [0x0001, 1] + [0x5555] * 22)       # switch inputs; 016E = relay on
        self.fill_out_blocks()
        self.freeze()

    def put32(self, reg, values):
        for i, v in enumerate(values):
            self.set_regs(reg + 2 * i, [v >> 16 & 0xFFFF, v & 0xFFFF])

    def reinit_incoming(self):
        # Rebuild 012C.. exactly as the 135-byte decoder reads it (byte offsets from Data(3)).
        layout = [(4, 23100), (4, 23050), (4, 23120), (4, 40010), (4, 39980), (4, 40030),
                  (2, 5000),
                  (4, 5123), (4, 5087), (4, 5140), (4, 120),
                  (4, 3500), (4, 1200), (4, 3700), (2, 9500),
                  (4, 1234567), (4, 234567),
                  (4, 1200), (4, 1150), (4, 1150), (4, 400), (4, 380), (4, 420),
                  (4, 1250), (4, 1210), (4, 1220), (2, 9600), (2, 9580), (2, 9420),
                  (4, 411111), (4, 412222), (4, 411234), (4, 78111), (4, 78222), (4, 78234)]
        data = b""
        for width, v in layout:
            data += v.to_bytes(width, "big")
        data += bytes(130 - len(data))
        self.set_regs(0x012C, [data[i] << 8 | data[i + 1] for i in range(0, 130, 2)])

    def fill_out_blocks(self):
        n = self.lines
        blocks16 = [(380, [500 + i for i in range(84)]),     # currents x100
                    (464, [300 + i for i in range(84)]),     # P x100
                    (548, [100 + i for i in range(84)]),     # Q x100
                    (632, [320 + i for i in range(84)]),     # S x100
                    (716, [9500] * 84),                      # PF x10000
                    (1368, [9400] * 28)]                     # total PF
        for start, vals in blocks16:
            self.set_regs(start, vals)
        for start, count, base in [(850, 84, 100000), (1018, 84, 20000), (1200, 28, 900),
                                   (1256, 28, 300), (1312, 28, 950), (1400, 28, 300000),
                                   (1456, 28, 60000)]:
            self.put32(start, [base + i for i in range(count)])
        self.set_regs(0x0640, [0] * 14)
        self.put32(0x0640, [5000, 5100, 4900, 3600, 1200, 1200, 1200])   # demand in x1000
        self.set_regs(0x064E, [400 + i for i in range(60)] + [300 + i for i in range(60)] + [0])
        self.set_regs(0x0727, [50] + [20] * 30)               # zero masking, 1/10000 of range
        self.set_regs(0x076C, [22000 + 10 * i for i in range(84)])   # out-line voltages x100

    def freeze(self):
        """Hourly records, newest first: (BCD yy mm dd hh, total, out-line energies)."""
        regs = self.get_regs(0x012C + 28, 2) + self.get_regs(850, 2 * self.lines)
        now = [regs[2 * i] << 16 | regs[2 * i + 1] for i in range(len(regs) // 2)]
        hour = time.mktime(time.localtime()[:4] + (0, 0, 0, 0, -1))
        self.frozen = []
        for k in range(FROZEN):
            t = time.localtime(hour - 3600 * k)
            stamp = bytes([bcd(t.tm_year % 100), bcd(t.tm_mon), bcd(t.tm_mday), bcd(t.tm_hour)])
            self.frozen.append((stamp, [v - k * (120 + 7 * i) for i, v in enumerate(now)]))

    def function(self, fc, frame):
        a = self.address
        if fc == 3 or fc == 4:
            self.holding[0x0064] = self.address
            self.holding[0x0065] = BAUDS.index(self.baud) + 2 if self.baud in BAUDS else 6
            self.holding[0x0066] = 0x0800 | PARITY_CODE.get(self.parity, 0x10)
        if fc in (0x12, 0x13):
            stamps = [stamp for stamp, values in self.frozen]
            n = frame[2] << 8 | frame[3]
            if fc == 0x12:
                n = stamps.index(bytes(frame[2:6])) + 1 if bytes(frame[2:6]) in stamps else 0
            if not 1 <= n <= len(self.frozen):
                return bytes([a, fc | 0x80, 2])
            stamp, values = self.frozen[n - 1]
            body = stamp + b"".join(v.to_bytes(4, "big") for v in values) + bytes(4 * (84 - self.lines))
            return bytes([a, fc, len(body) >> 8, len(body) & 0xFF]) + body
        if fc == 0x75:
            for r in list(range(28, 32)) + list(range(53, 65)):    # Ep, Eq totals and phases
                self.holding[0x012C + r] = 0
            for r in list(range(850, 1186)) + list(range(1400, 1512)):   # out-line energies
                self.holding[r] = 0
            return bytes([a]) + frame[1:6]
        if fc == 5 and len(frame) >= 6 and (frame[2] << 8 | frame[3]) == 0:
            self.holding[0x016E] = 1 if frame[4] == 0xFF else 0
        reply = super().function(fc, frame)
        if fc == 0x10 and len(frame) >= 7:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            if start <= 0x0066 and start + count > 0x0064:
                self.address = self.holding[0x0064] or self.address
                if 2 <= self.holding[0x0065] < 2 + len(BAUDS):
                    self.baud = BAUDS[self.holding[0x0065] - 2]
                self.parity = {0x10: "n", 0x20: "o", 0x40: "e"}.get(self.holding[0x0066] & 0xFF, self.parity)
        return reply


class Meter60(Meter84):
    name = "MODBUS60"
    lines = 60
    model_code = 3


class Meter30(Meter84):
    name = "MODBUS30"
    lines = 30
    model_code = 4


DEVICES = {
    "MODBUS84": lambda address: Meter84(address),
    "MODBUS60": lambda address: Meter60(address),
    "MODBUS30": lambda address: Meter30(address),
}
