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
"""
from devbase import Device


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
