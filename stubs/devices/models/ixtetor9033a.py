"""Stand-in for the IXTETOR9033A three-phase power meter (driver IXTETOR9033A.vb, form Frm9033).

Modbus RTU slave (the form's ModBus协议 framing).  Registers as the driver decodes them:
  0x0000 x8  search: model 9033, -, U0 (V), I0 x10, address/line-settings byte
             (parity bits 7-6, baud code 3..7 in bits 3-0), Ubb, Ibb, update time/10 (high byte)
  0x0040 x17 Ua Ub Uc Ia Ib Ic P Q S PF (1/10000 of full scale), 4 spare, Pa Pb Pc
  0x000C x4  forward / reverse active energy, 32-bit (raw = kWh * 8640 at 250 V / 5 A)
ASCII framing (CR-terminated), the same meter: $AAM -> !AA9033A, $AA2 -> !AA00<baud code>01,
#AAA -> > + Ua Ia Ub Ib Uc Ic P Q PF as 7-character fractions, #AAP -> > + Pa Pb Pc,
#AAZ / #AAW -> > + forward and reverse energy (8 hex digits each) + 00, %.../&... -> !AA.
LW hex framing: 4C 57 addr command [parameter] sum 0D, command 20 search, 21 set address,
22 set baud code, 30 read, 31 clear energy; answered in the same framing, 4C 57 addr command
[data] sum 0D (the sum over the bytes from the address on): 20 -> 4C 57 addr 20 00 sum 0D, 30 ->
Ua Ia Ub Ib Uc Ic P Q PF Pa Pb Pc (2 bytes each), 6 spare bytes, forward and reverse energy
(4 bytes each) after 4C 57 addr 30 0E, others 4C 57 addr command sum 0D.
Writes: FC10 0x0004 x4 (address/line settings, Ubb, Ibb, update time) moves the device to its
new address; FC10 zeros at 0x000C / 0x000E clear the energy.
The line-settings byte reports the line the meter runs on; a baud code or line byte written in
any framing moves it there.
"""
from devbase import ModbusDevice, crc16, line_byte, move_line


class IXTETOR9033A(ModbusDevice):
    name = "IXTETOR9033A"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [0x9033, 0, 250, 50, address << 8 | 0x06, 1, 1, 100 << 8])
        self.set_regs(0x0040, [8800, 8808, 8792, 5000, 5010, 4990, 4180, 1373, 4400, 9500,
                               0, 0, 0, 0, 4180, 4182, 4178])
        self.set_regs(0x000C, [0x0010, 0x46A0, 0x0000, 0x2A30])

    def handle(self, data):
        r = self.holding
        r[0x0004] = r[0x0004] & 0xFF30 | line_byte(self, r[0x0004])
        if len(data) >= 4 and crc16(data[:-2]) == data[-2:]:   # RTU at any address, also 35-38
            reply = super().handle(data)
        elif data[:2] == b"LW":
            reply = self.lw(data)
        elif data[:1] in (b"$", b"#", b"%", b"&"):
            reply = self.ascii(data.decode("ascii", "replace").strip("\r\n"))
        else:
            reply = super().handle(data)
        move_line(self, r[0x0004])
        return reply

    def ascii(self, text):
        try:
            addr = int(text[1:3], 16)
        except ValueError:
            return None
        if addr not in (self.address, 0):
            return None
        aa, cmd = "%02X" % self.address, text[0] + text[3:4]
        frac = lambda regs: "".join("%+07.4f" % (r / 10000) for r in regs)
        r = self.holding
        if cmd == "$M":
            out = "!" + aa + "9033A"
        elif cmd == "$2":
            out = "!" + aa + "00" + "%02d" % (r[0x0004] & 0x0F) + "01"
        elif cmd == "#A":
            out = ">" + frac([r[0x40], r[0x43], r[0x41], r[0x44], r[0x42], r[0x45], r[0x46], r[0x47], r[0x49]])
        elif cmd == "#P":
            out = ">" + frac([r[0x4E], r[0x4F], r[0x50]])
        elif cmd in ("#Z", "#W"):
            out = ">%04X%04X%04X%04X00" % (r[0x0C], r[0x0D], r[0x0E], r[0x0F])
        elif text[0] == "%":
            self.address = int(text[3:5], 16)
            r[0x0004] = self.address << 8 | r[0x0004] & 0xF0 | int(text[7:9]) & 0x0F
            out = "!%02X" % self.address
        elif text[0] == "&":
            self.set_regs(0x000C, [0, 0, 0, 0])
            out = "!" + aa
        else:
            return None
        return (out + "\r").encode("ascii")

    def lw(self, data):
        if len(data) < 6 or data[2] not in (self.address, 0) or sum(data[2:-2]) % 256 != data[-2]:
            return None
        a, cmd, r = self.address, data[3], self.holding
        body = [a, cmd]
        if cmd == 0x20:
            body.append(0)
        elif cmd == 0x21:
            self.address = data[4]
            self.holding[0x0004] = self.address << 8 | self.holding[0x0004] & 0xFF
        elif cmd == 0x22:
            self.holding[0x0004] = self.holding[0x0004] & 0xFFF0 | data[4] & 0x0F
        elif cmd == 0x31:
            self.set_regs(0x000C, [0, 0, 0, 0])
        elif cmd == 0x30:
            body.append(0x0E)
            for reg in (0x40, 0x43, 0x41, 0x44, 0x42, 0x45, 0x46, 0x47, 0x49, 0x4E, 0x4F, 0x50,
                        0x51, 0x52, 0x53, 0x0C, 0x0D, 0x0E, 0x0F):
                body += [r.get(reg, 0) >> 8, r.get(reg, 0) & 0xFF]
        else:
            return None
        return b"LW" + bytes(body) + bytes([sum(body) % 256, 0x0D])

    def function(self, fc, frame):
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        reply = super().function(fc, frame)
        if fc == 0x10 and start == 0x0004:
            self.address = self.holding[0x0004] >> 8
        return reply


DEVICES = {"IXTETOR9033A": lambda address=1: IXTETOR9033A(address)}
