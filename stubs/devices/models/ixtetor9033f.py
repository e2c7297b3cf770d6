"""Stand-in for the IXTETOR9033F three-phase power meter (driver IXTETOR9033F.vb, form Frm9033F).

Modbus RTU slave (the form's default framing).  Measurements are fractions of full scale in
1/10000 (U0 250 V, I0 5 A), as the driver decodes them:
  0x0000 x2  search / range: (U0/2, I0), (Ubb, Ibb)
  0x0002 x9  Ua Ia Ub Ib Uc Ic P Q PF          0x000B x7  Pa Pb Pc Qa Qb Qc, frequency 0.01 Hz
  0x0012 x12 four 48-bit energies (raw = kWh * 9.6e6 at 250 V / 5 A)
  0x001E     apparent power   0x001F x3 switch inputs + alarm item, upper, lower limit
  0x0022     reactive-power algorithm
Broadcast (any address): F9 CA A5 4C 57 FF 01 00 0D reads and F9 CA A5 4C 57 FF 02 addr baud flags
sum 0D sets address, baud code and protocol; both answer 6C 63 addr baud flags sum 0D.
Writes: FC06 0x0000 address/baud, 0x0001 ratios, 0x0002 relay, 0x0003 algorithm (the long FC06
frames carry a count and a byte count like FC10); FC10 0x0000 x12 sets the energies,
FC10 0x000C x3 sets the alarm item and limits.
The baud code (3..7 = 300..9600) and flag bit 7 (e parity) report the line the meter runs on;
a write of them moves it there. Flag bits 0-1 report the framing it is spoken to in (0 ASCII,
1 LW hex, 2 Modbus-ASCII, 3 Modbus-RTU).
The same meter in the form's other three framings (CmbProtocol):
  ASCII (CR-terminated): $AAM -> !AA9033F, $AA2 -> !AA00<baud code><flags> (9 characters),
    $AA3 -> !AA<U0/2><I0><Ubb><Ibb> (2 hex each), #AAA -> > + Ua Ia Ub Ib Uc Ic P Q PF as
    7-character fractions, #AAP -> > + Pa Pb Pc Qa Qb Qc (fractions of U0*I0) and the frequency
    in Hz, #AAW -> > + the four 48-bit energies in hex + 2 check digits, #AAK -> > + switch
    byte, alarm item, upper, lower (hex); #AAK00VV sets the relay, %AA<Ubb><Ibb> the ratios,
    %AA<new addr>000<baud code>00 address and baud, %AA<item><upper><lower> the alarm,
    &AA<4 x 12 hex><sum> the energies; each answered !AA.
  LW hex: 4C 57 addr length fc register(2) count(1) [data] sum 0D, the Modbus register map
    above; answers 6C 63 addr 03 bytecount data sum 0D (reads), 6C 63 addr fc sum 0D (writes),
    the sum over the bytes from the address on.
  Modbus-ASCII: ":" + the Modbus frame in hex + 2 check digits (ASCII sum, as the driver makes
    it) + CR LF, answered the same way.
"""
from devbase import ModbusDevice, crc16

FULL = 9.6e6  # raw counts per kWh at U0 250 V, I0 5 A
BAUDS = [300, 1200, 2400, 4800, 9600]   # baud code 3..7


class IXTETOR9033F(ModbusDevice):
    name = "IXTETOR9033F"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.ubb, self.ibb = 1, 1
        self.baud_code, self.flags = 7, 0x03   # 9600 (list index 4, sent as index + 3); Modbus-RTU
        self.set_regs(0x0000, [125 << 8 | 5, 1 << 8 | 1])
        self.set_regs(0x0002, [8800, 5000, 8808, 5010, 8792, 4990, 4180, 1373, 9500])
        self.set_regs(0x000B, [4180, 4185, 4175, 1373, 1372, 1374, 5000])
        self.set_energies([123.45, 1.20, 45.6789, 0.3012])
        self.set_regs(0x001E, [4400, 0x8001, 9000, 1000, 0])

    def set_energies(self, kwh):
        regs = []
        for e in kwh:
            raw = int(round(e * FULL))
            regs += [raw >> 32 & 0xFFFF, raw >> 16 & 0xFFFF, raw & 0xFFFF]
        self.set_regs(0x0012, regs)

    def handle(self, data):
        if self.baud in BAUDS:
            self.baud_code = BAUDS.index(self.baud) + 3
        self.flags = self.flags & 0x7F | (0x80 if self.parity == "e" else 0)
        line = (self.baud_code, self.flags & 0x80)
        reply = self.answer(data)
        if (self.baud_code, self.flags & 0x80) != line:
            if 3 <= self.baud_code <= 7:
                self.baud = BAUDS[self.baud_code - 3]
            self.parity = "e" if self.flags & 0x80 else "n"
        return reply

    def answer(self, data):
        if data[:6] == bytes([0xF9, 0xCA, 0xA5, 0x4C, 0x57, 0xFF]) and len(data) >= 8:
            if data[6] == 0x02 and len(data) >= 12:
                self.address, self.baud_code, self.flags = data[7], data[8], data[9]
            body = bytes([self.address, self.baud_code, self.flags])
            return bytes([0x6C, 0x63]) + body + bytes([sum(body) % 256, 0x0D])
        if len(data) >= 4 and crc16(data[:-2]) == data[-2:]:   # RTU at any address, also 35-38 or 58
            self.flags = self.flags | 3
            return super().handle(data)
        if data[:2] == b"LW" and len(data) >= 10:
            self.flags = self.flags & 0xFC | 1
            return self.lw(data)
        if data[:1] == b":":
            self.flags = self.flags & 0xFC | 2
            return self.modascii(data.decode("ascii", "replace").strip("\r\n"))
        if data[:1] in (b"$", b"#", b"%", b"&"):
            self.flags = self.flags & 0xFC
            return self.ascii(data.decode("ascii", "replace").strip("\r\n"))
        self.flags = self.flags | 3
        return super().handle(data)

    def set_ratios(self, ubb, ibb):
        self.ubb, self.ibb = ubb, ibb
        self.holding[0x0001] = ubb << 8 | ibb

    def set_relay(self, on):
        self.holding[0x001F] = self.holding.get(0x001F, 0) & 0xFEFF | (0x0100 if on else 0)

    def lw(self, data):
        if sum(data[2:-2]) % 256 != data[-2] or data[2] not in (self.address, 0):
            return None
        a, fc, count = self.address, data[4], data[7]
        if fc == 3:
            frame = bytes([a, 3, data[5], data[6], 0, count])
        else:
            frame = bytes([a, fc, data[5], data[6], 0, count, 2 * count]) + data[8:-2]
        reply = self.function(fc, frame)
        if reply is None:
            return None
        body = reply if fc == 3 else reply[:2]
        return b"\x6c\x63" + body + bytes([sum(body) % 256, 0x0D])

    def modascii(self, text):
        try:
            frame = bytes.fromhex(text[1:-2])
        except ValueError:
            return None
        if len(frame) < 6 or frame[0] not in (self.address, 0):
            return None
        body = ":" + self.function(frame[1], bytes([self.address]) + frame[1:]).hex().upper()
        return (body + "%02X" % (sum(body[1:].encode()) % 256) + "\r\n").encode("ascii")

    def ascii(self, text):
        try:
            addr = int(text[1:3], 16)
        except ValueError:
            return None
        if addr not in (self.address, 0):
            return None
        aa, r, rest = "%02X" % self.address, self.holding, text[3:]
        frac = lambda regs: "".join("%+07.4f" % (v / 10000) for v in regs)
        if text[0] == "$" and rest == "M":
            out = "!" + aa + "9033F"
        elif text[0] == "$" and rest == "2":
            out = "!" + aa + "00%02X%X" % (self.baud_code, self.flags & 0x0F)
        elif text[0] == "$" and rest == "3":
            out = "!" + aa + "%04X%02X%02X" % (r[0x0000], self.ubb, self.ibb)
        elif text[0] == "#" and rest == "A":
            out = ">" + frac(self.get_regs(0x0002, 9))
        elif text[0] == "#" and rest == "P":
            out = ">" + frac(self.get_regs(0x000B, 6)) + "%+07.3f" % (r[0x0011] / 100)
        elif text[0] == "#" and rest == "W":
            e = self.get_regs(0x0012, 12)
            out = ">" + "".join("%04X" % v for v in e) + "00"
        elif text[0] == "#" and rest == "K":
            out = ">%04X%04X%04X" % (r[0x001F], r[0x0020], r[0x0021])
        elif text[0] == "#" and rest[:3] == "K00":
            self.set_relay(int(rest[3:5], 16) & 1)
            out = "!" + aa
        elif text[0] == "%" and len(rest) == 4:
            self.set_ratios(int(rest[0:2], 16), int(rest[2:4], 16))
            out = "!" + aa
        elif text[0] == "%" and len(rest) == 8:
            self.address, self.baud_code = int(rest[0:2], 16), int(rest[5])
            out = "!" + aa
        elif text[0] == "%" and len(rest) == 10:
            self.holding[0x001F] = r[0x001F] & 0xFF00 | int(rest[0:2], 16)
            self.set_regs(0x0020, [int(rest[2:6], 16), int(rest[6:10], 16)])
            out = "!" + aa
        elif text[0] == "&" and len(rest) >= 48:
            regs = []
            for i in range(4):
                raw = int(rest[12 * i:12 * i + 12], 16)
                regs += [raw >> 32 & 0xFFFF, raw >> 16 & 0xFFFF, raw & 0xFFFF]
            self.set_regs(0x0012, regs)
            out = "!" + aa
        else:
            return None
        return (out + "\r").encode("ascii")

    def function(self, fc, frame):
        a = self.address
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        if fc == 6 and len(frame) >= 9:          # long FC06: addr 06 reg count(2) bytes data(2)
            value = frame[7] << 8 | frame[8]
            if start == 0x0003:
                self.holding[0x0022] = value & 0xFF
            elif start == 0x0002:
                self.set_relay(value & 1)
            elif start == 0x0001:
                self.set_ratios(frame[7], frame[8])
            elif start == 0x0000:                # LW / Modbus-ASCII: new address and baud code
                self.address, self.baud_code = frame[7], frame[8]
            return bytes([a]) + frame[1:6]
        if fc == 6 and start == 0x0000:          # new address and baud code
            reply = bytes([a]) + frame[1:6]
            self.address, self.baud_code = frame[4], frame[5]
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
