"""Stand-in for the IXTETOR9033F three-phase power meter (driver IXTETOR9033F.vb, form Frm9033F).

Modbus RTU slave (the form's default framing).  Measurements are fractions of full scale in
1/10000 (U0 250 V, I0 5 A), as the driver decodes them:
  0x0000 x2  search / range: (U0/2, I0), (address, ratio)
  0x0002 x9  Ua Ia Ub Ib Uc Ic P Q PF          0x000B x7  Pa Pb Pc Qa Qb Qc, frequency 0.01 Hz
  0x0012 x12 four 48-bit energies (raw = kWh * 9.6e6 at 250 V / 5 A)
  0x001E     apparent power   0x001F x3 switch inputs + alarm item, upper, lower limit
  0x0022     reactive-power algorithm
Broadcast (any address): F9 CA A5 4C 57 FF 01 00 0D reads and F9 CA A5 4C 57 FF 02 addr baud flags
sum 0D sets address, baud code and protocol; both answer 6C 63 addr baud flags sum 0D.
Writes: FC06 0x0000 address/baud, 0x0001 ratios, 0x0002 relay, 0x0003 algorithm (the long FC06
frames carry a count and a byte count like FC10); FC10 0x0000 x12 sets the energies,
FC10 0x000C x3 sets the alarm item and limits.
"""
from devbase import ModbusDevice

FULL = 9.6e6  # raw counts per kWh at U0 250 V, I0 5 A


class IXTETOR9033F(ModbusDevice):
    name = "IXTETOR9033F"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.baud_code, self.flags = 7, 0x03   # 9600 (list index 4, sent as index + 3); Modbus-RTU
        self.set_regs(0x0000, [125 << 8 | 5, address << 8 | 1])
        self.set_regs(0x0002, [8800, 5000, 8808, 5010, 8792, 4990, 4180, 1373, 9500])
        self.set_regs(0x000B, [4180, 4185, 4175, 1373, 1372, 1374, 5000])
        self.set_energies([123.45, 1.20, 45.60, 0.30])
        self.set_regs(0x001E, [4400, 0x8001, 9000, 1000, 0])

    def set_energies(self, kwh):
        regs = []
        for e in kwh:
            raw = int(round(e * FULL))
            regs += [raw >> 32 & 0xFFFF, raw >> 16 & 0xFFFF, raw & 0xFFFF]
        self.set_regs(0x0012, regs)

    def handle(self, data):
        if data[:6] == bytes([0xF9, 0xCA, 0xA5, 0x4C, 0x57, 0xFF]) and len(data) >= 8:
            if data[6] == 0x02 and len(data) >= 12:
                self.address, self.baud_code, self.flags = data[7], data[8], data[9]
            body = bytes([self.address, self.baud_code, self.flags])
            return bytes([0x6C, 0x63]) + body + bytes([sum(body) % 256, 0x0D])
        return super().handle(data)

    def function(self, fc, frame):
        a = self.address
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        if fc == 6 and len(frame) >= 9:          # long FC06: addr 06 reg count(2) bytes data(2)
            value = frame[7] << 8 | frame[8]
            if start == 0x0003:
                self.holding[0x0022] = value & 0xFF
            return bytes([a]) + frame[1:6]
        if fc == 6 and start == 0x0000:          # new address and baud code
            reply = bytes([a]) + frame[1:6]
            self.address = frame[4]
            self.holding[0x0001] = self.address << 8 | 1
            return reply
        if fc == 0x10 and start == 0x0000:       # energies, six bytes each from byte 7
            data = frame[7:]
            regs = []
            for i in range(4):
                raw = int.from_bytes(data[6 * i:6 * i + 6], "big")
                regs += [raw >> 32 & 0xFFFF, raw >> 16 & 0xFFFF, raw & 0xFFFF]
            self.set_regs(0x0012, regs)
            return bytes([a]) + frame[1:6]
        if fc == 0x10 and start == 0x000C:       # alarm item, upper, lower
            d = frame[7:]
            self.holding[0x001F] = self.holding.get(0x001F, 0) & 0xFF00 | d[1]
            self.holding[0x0020] = d[2] << 8 | d[3]
            self.holding[0x0021] = d[4] << 8 | d[5]
            return bytes([a]) + frame[1:6]
        return super().function(fc, frame)


DEVICES = {"IXTETOR9033F": lambda address=1: IXTETOR9033F(address)}
