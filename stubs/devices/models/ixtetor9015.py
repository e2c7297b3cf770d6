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
IXTETOR9015 also answers Modbus RTU: 0x0000 x3 address/line byte (parity bits 7-6, baud code 3..7),
update time/6.667 / unit (0 V), range x100; 0x0003 x12 channels in 1/10000 of the range;
FC10 0x0000 x2 sets address, line byte and update time.
"""
from devbase import Device, ModbusDevice


class AsciiModule(Device):
    def __init__(self, address=1, model="9015", baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.model = model
        self.channels = [0.1 * (i + 1) for i in range(12)]

    def handle(self, data):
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
            out = "!" + aa + "00" + "06" + "0F"
        elif cmd == "$" and rest == "3":
            out = "!" + aa + "00" + "01F4"
        elif cmd == "#" and rest == "":
            out = ">" + "".join("%+07.4f" % v for v in self.channels[:8])
        elif cmd == "#" and rest == "U":
            out = ">" + "".join("%+07.4f" % v for v in self.channels[8:])
        elif cmd == "%":
            try:
                self.address = int(rest[0:2], 16)
            except ValueError:
                pass
            out = "!" + "%02X" % self.address
        else:
            return None
        return (out + "\r").encode("ascii")


DEVICES = {
    "IXTETOR9015": lambda address=1: AsciiModule(address, "9015"),
    "IXTETOR9017": lambda address=1: AsciiModule(address, "9017"),
    "IXTETOR9018": lambda address=1: AsciiModule(address, "9018"),
}


class Module9015(ModbusDevice):
    """IXTETOR9015: the ASCII framing above, and Modbus RTU over the same values."""

    def __init__(self, address=1):
        super().__init__(address, 9600, "n")
        self.text = AsciiModule(address, "9015")
        self.set_regs(0x0000, [address << 8 | 0x06, 15 << 8 | 0, 500])
        self.set_regs(0x0003, [int(round(v * 10000)) for v in self.text.channels])

    def handle(self, data):
        if data[:1] in (b"$", b"#", b"%"):
            reply = self.text.handle(data)
            self.address = self.text.address
            return reply
        return super().handle(data)

    def function(self, fc, frame):
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        reply = super().function(fc, frame)
        if fc == 0x10 and start == 0x0000:
            self.address = self.text.address = self.holding[0x0000] >> 8
        return reply


DEVICES["IXTETOR9015"] = lambda address=1: Module9015(address)
