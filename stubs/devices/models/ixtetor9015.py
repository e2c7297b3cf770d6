"""Stand-in for the IXTETOR9015 / 9017 / 9018 multi-channel modules (drivers IXTETOR9015.vb,
IXTETOR9017.vb, IXTETOR9018.vb, form Frm9015) in their ASCII framing (the form's default).

Requests end in CR; replies too:
  $AAM  -> !AA<model>            (model code at characters 4-7)
  $AA2  -> !AA00<baud code 2 digits><update time, 2 hex digits> (06 = 9600)
  $AA3  -> !AA<unit 00 V / 01 mA><range x100, 4 hex digits>     (10 characters with CR)
  #AA   -> > + channels 0-7, 7 characters each                  (58 characters)
  #AAU  -> > + channels 8-11                                    (30 characters)
  %...  -> !AA                                                  (settings accepted)
Readings are fractions of the range, e.g. +0.5000.
IXTETOR9015 and IXTETOR9017 in the LW (hex) framing: 4C 57 addr command [parameters] sum 0D,
command 1 search / read settings, 2 set (new address, baud code, update time), 3 read, 4 range;
answered 6C 63 addr ... sum 0D (the sum over the bytes from the address on): search
6C 63 addr <baud code> 00 00 <update time> sum 0D, read 6C 63 addr + 12 channels (2 bytes,
1/10000 of the range for 9015, 1/1000 for 9017) sum 0D, range 6C 63 addr <unit> <range x100>
sum 0D, set 6C 63 addr sum 0D.
IXTETOR9015 also answers Modbus RTU: 0x0000 x3 address/line byte (parity bits 7-6, baud code 3..7),
update time/6.667 / unit (0 V), range x100; 0x0003 x12 channels in 1/10000 of the range;
FC10 0x0000 x2 sets address, line byte and update time. The Modbus registers and the ASCII/LW
answers are views of one state. Baud codes and line bytes report the line the module runs on;
a set moves it there.
"""
from devbase import LINE_BAUDS, Device, ModbusDevice, baud_code, crc16, line_byte, move_line


class AsciiModule(Device):
    def __init__(self, address=1, model="9015", baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.model = model
        self.channels = [0.1 * (i + 1) for i in range(12)]
        self.upd, self.unit, self.range = 15, 0, 500

    def handle(self, data):
        if data[:2] == b"LW":
            return self.lw(data)
        text = data.decode("ascii", "replace").strip("\r\n")
        if len(text) < 3:
            return None
        try:
            addr = int(text[1:3], 16)
        except ValueError:
            return None
        if addr != self.address and addr != 0:
            return None
        aa = "%02X" % self.address
        cmd, rest = text[0], text[3:]
        if cmd == "$" and rest == "M":
            out = "!" + aa + self.model
        elif cmd == "$" and rest == "2":
            out = "!" + aa + "00" + "%02d%02X" % (baud_code(self), self.upd)
        elif cmd == "$" and rest == "3":
            out = "!" + aa + "%02d%04X" % (self.unit, self.range)
        elif cmd == "#" and rest == "":
            out = ">" + "".join("%+07.4f" % v for v in self.channels[:8])
        elif cmd == "#" and rest == "U":
            out = ">" + "".join("%+07.4f" % v for v in self.channels[8:])
        elif cmd == "%":
            try:
                self.address = int(rest[0:2], 16)
                self.line(int(rest[5]), int(rest[6:8], 16))
            except ValueError:
                pass
            out = "!" + "%02X" % self.address
        else:
            return None
        return (out + "\r").encode("ascii")

    def lw(self, data):
        if len(data) < 6 or data[2] not in (self.address, 0) or sum(data[2:-2]) % 256 != data[-2]:
            return None
        cmd, a = data[3], self.address
        if cmd == 1:
            body = [a, baud_code(self), 0, 0, self.upd]
        elif cmd == 2 and len(data) >= 9:
            self.address = data[4]
            self.line(data[5], data[6])
            body = [a]
        elif cmd == 3:
            scale = 1000 if self.model == "9017" else 10000
            body = [a]
            for v in self.channels:
                raw = int(round(v * scale))
                body += [raw >> 8 & 0xFF, raw & 0xFF]
        elif cmd == 4:
            body = [a, self.unit, self.range >> 8, self.range & 0xFF]
        else:
            return None
        return b"\x6c\x63" + bytes(body) + bytes([sum(body) % 256, 0x0D])

    def line(self, code, upd):
        """A set's baud code (3..7 = 1200..19200) moves the line; the update-time count is kept."""
        self.baud = LINE_BAUDS.get(code, self.baud)
        self.upd = upd


DEVICES = {
    "IXTETOR9015": lambda address=1: AsciiModule(address, "9015"),
    "IXTETOR9017": lambda address=1: AsciiModule(address, "9017"),
    "IXTETOR9018": lambda address=1: AsciiModule(address, "9018"),
}


class Module9015(ModbusDevice):
    """IXTETOR9015: the ASCII framing above, and Modbus RTU over the same state (the text
    module's address, line, update time, unit, range and channels)."""
    model, scale = "9015", 10000

    def __init__(self, address=1):
        super().__init__(address, 9600, "n")
        self.text = AsciiModule(address, self.model)

    def handle(self, data):
        t = self.text
        t.address, t.baud, t.parity = self.address, self.baud, self.parity
        if crc16(data[:-2]) != data[-2:] and (data[:1] in (b"$", b"#", b"%") or data[:2] == b"LW"):
            reply = t.handle(data)
        else:
            line = line_byte(t, self.holding.get(0, 0))
            self.set_regs(0x0000, [t.address << 8 | line, t.upd << 8 | t.unit, t.range])
            self.set_regs(0x0003, [int(round(v * self.scale)) for v in t.channels])
            reply = super().handle(data)
        self.address, self.baud, self.parity = t.address, t.baud, t.parity
        return reply

    def store(self, word, upd):
        """A Modbus write of address << 8 | line byte and the update time."""
        self.text.address, self.text.upd = word >> 8, upd
        move_line(self.text, word & 0xFF)

    def function(self, fc, frame):
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        reply = super().function(fc, frame)
        if fc == 0x10 and start == 0x0000:
            self.store(self.holding[0x0000], self.holding[0x0001] >> 8)
        return reply


DEVICES["IXTETOR9015"] = lambda address=1: Module9015(address)


class Module9017(Module9015):
    """IXTETOR9017: the ASCII and LW framings above, and Modbus RTU: 0x0000 address, line byte
    (parity bits 7-6, baud code 3..7); 0x0001 update-time byte (high); 0x0003 x12 channels in
    1/1000 of the range. Writes are FC06 with a count and byte count (the driver's long form):
    0x0000 address and line byte (moves the device), 0x0001 the update time."""
    model, scale = "9017", 1000

    def function(self, fc, frame):
        if fc == 6 and len(frame) >= 9:
            start = frame[2] << 8 | frame[3]
            reply = bytes([self.address]) + frame[1:6]
            if start == 0x0000:
                self.store(frame[7] << 8 | frame[8], self.text.upd)
            elif start == 0x0001:
                self.text.upd = frame[7]
            return reply
        return super().function(fc, frame)


def word(v):
    """A value in 1/100 as the driver's HexToNum reads it: sign bit and 15-bit magnitude."""
    return (0x8000 if v < 0 else 0) | min(abs(v), 0x7FFF)


def unword(hi, lo):
    w = hi << 8 | lo
    return -(w & 0x7FFF) if w & 0x8000 else w


class Module9018(Device):
    """IXTETOR9018, six channels (values in 1/100), with channel base values, component types
    and two alarm limits (type, value), in the three framings of the form:
      ASCII: $AAM -> !AA9018, #AA -> > + 6 x 7 characters, $AA2 -> !AA00<baud code>01,
        $AAS0n -> !AAS<n><base value>, %AAS0n<value> sets it; $AAL -> !AA + 6 x 2-digit types,
        %AAL<6 x 2 digits> sets them; $AAJH / $AAJL -> !AAJ<H/L>0<type><value>, %AAJ<H/L>0<type>
        <value> sets it; %AA<new addr>00<line byte>00 sets address and line; sets answer !AA.
      LW hex: 4C 57 addr length fc register(2) count(1) [data] sum 0D over registers 0x0000
        (line byte, address), 0x0001 x6 channels, 0x0007 x6 base values, 0x000D x3 types,
        0x0010 / 0x0012 x2 alarm (type, value); writes FC06 0x0000 (address, line byte),
        FC06 0x0001+n base value n, FC10 0x0000 x3 types, FC10 0x0003 / 0x0005 alarm
        (0, type, value). Answers 6C 63 addr 03 bytecount data sum 0D / 6C 63 addr fc sum 0D.
      Modbus RTU: 0x0000 (line byte, address), 0x0001 x6 base values, 0x0007 x3 types,
        0x000A / 0x000C x2 alarm (type, value), 0x000E x6 channels; FC10 writes the same
        registers (the alarm write carries 4 data bytes under a count of 1)."""

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.line = 0x06
        self.ch = [1234, -150, 300, 450, 600, 750]
        self.ds = [0] * 6
        self.yqj = [1, 2, 3, 1, 2, 3]
        self.warn = [[1, 5000], [1, 1000]]

    def handle(self, data):
        self.line = line_byte(self, self.line)
        if len(data) >= 4 and crc16(data[:-2]) == data[-2:]:   # RTU at any address, also 35-37
            reply = self.rtu(data)
        elif data[:2] == b"LW":
            reply = self.lw(data)
        elif data[:1] in (b"$", b"#", b"%"):
            reply = self.ascii(data.decode("ascii", "replace").strip("\r\n"))
        else:
            reply = self.rtu(data)
        move_line(self, self.line)
        return reply

    def view(self, modbus):
        regs = {0: self.line << 8 | self.address}
        types = [self.yqj[2 * i] << 8 | self.yqj[2 * i + 1] for i in range(3)]
        warns = [self.warn[0][0], word(self.warn[0][1]), self.warn[1][0], word(self.warn[1][1])]
        if modbus:
            layout = [(1, map(word, self.ds)), (7, types), (0x0A, warns), (0x0E, map(word, self.ch))]
        else:
            layout = [(1, map(word, self.ch)), (7, map(word, self.ds)), (0x0D, types),
                      (0x10, warns[:2]), (0x12, warns[2:])]
        for start, values in layout:
            for i, v in enumerate(values):
                regs[start + i] = v
        return regs

    def read(self, start, count, modbus):
        regs = self.view(modbus)
        out = bytes([self.address, 3, 2 * count])
        for i in range(count):
            r = regs.get(start + i, 0)
            out += bytes([r >> 8, r & 0xFF])
        return out

    def lw(self, data):
        if len(data) < 10 or data[2] not in (self.address, 0) or sum(data[2:-2]) % 256 != data[-2]:
            return None
        a, fc, reg, d = self.address, data[4], data[5] << 8 | data[6], data[8:-2]
        if fc == 3:
            body = self.read(reg, data[7], False)
        else:
            if fc == 6 and reg == 0:
                self.address, self.line = d[0], d[1]
            elif fc == 6 and 1 <= reg <= 6:
                self.ds[reg - 1] = unword(d[0], d[1])
            elif fc == 0x10 and reg == 0:
                self.yqj = list(d[:6])
            elif fc == 0x10 and reg in (3, 5):
                self.warn[(reg - 3) // 2] = [d[1], unword(d[2], d[3])]
            body = bytes([a, fc])
        return b"\x6c\x63" + body + bytes([sum(body) % 256, 0x0D])

    def rtu(self, data):
        if len(data) < 8 or crc16(data[:-2]) != data[-2:] or data[0] not in (self.address, 0):
            return None
        fc, reg = data[1], data[2] << 8 | data[3]
        if fc == 3:
            body = self.read(reg, data[5], True)
        elif fc == 0x10:
            d = data[7:-2]
            body = bytes([self.address]) + data[1:6]
            if reg == 0:
                self.line, self.address = d[0], d[1]
            elif 1 <= reg <= 6:
                self.ds[reg - 1] = unword(d[0], d[1])
            elif reg == 7:
                self.yqj = list(d[:6])
            elif reg in (0x0A, 0x0C):
                self.warn[(reg - 0x0A) // 2] = [d[1], unword(d[2], d[3])]
        else:
            return None
        return body + crc16(body)

    def ascii(self, text):
        try:
            addr = int(text[1:3], 16)
        except ValueError:
            return None
        if addr not in (self.address, 0):
            return None
        aa, rest, f = "%02X" % self.address, text[3:], lambda v: "%+07.3f" % (v / 100)
        out = "!" + aa
        if text[0] == "$" and rest == "M":
            out += "9018"
        elif text[0] == "#" and rest == "":
            out = ">" + "".join(f(v) for v in self.ch)
        elif text[0] == "$" and rest == "2":
            out += "00%02d01" % (self.line & 0x0F)
        elif text[0] == "$" and rest[:2] == "S0":
            n = int(rest[2:])
            out += "S%d" % n + f(self.ds[n])
        elif text[0] == "%" and rest[:2] == "S0":
            self.ds[int(rest[2])] = int(round(float(rest[3:]) * 100))
        elif text[0] == "$" and rest == "L":
            out += "".join("%02d" % t for t in self.yqj)
        elif text[0] == "%" and rest[:1] == "L":
            self.yqj = [int(rest[1 + 2 * i:3 + 2 * i]) for i in range(6)]
        elif text[0] == "$" and rest[:1] == "J":
            w = self.warn[0 if rest[1:2] == "H" else 1]
            out += "J" + rest[1:2] + "0%d" % w[0] + f(w[1])
        elif text[0] == "%" and rest[:1] == "J":
            self.warn[0 if rest[1:2] == "H" else 1] = [int(rest[3]), int(round(float(rest[4:]) * 100))]
        elif text[0] == "%" and len(rest) == 8:
            self.address, self.line = int(rest[0:2], 16), int(rest[4:6], 16)
        else:
            return None
        return (out + "\r").encode("ascii")


DEVICES["IXTETOR9017"] = lambda address=1: Module9017(address)
DEVICES["IXTETOR9018"] = lambda address=1: Module9018(address)
