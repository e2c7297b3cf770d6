"""Device stand-in: base classes for the simulated meters and I/O modules.

Stand-in for the real devices, which can't be had here. Each model module under models/
builds Device objects; devsim.py carries bytes between them and the program (serial
stand-in, the program's TCP and UDP servers). A device gets each request as the bytes that
arrived together and returns its reply, or None to stay silent.
"""


def crc16(data):
    """Modbus CRC-16 (poly A001, init FFFF), as LocalData.CRC computes it; low byte first."""
    crc = 0xFFFF
    for b in data:
        crc ^= b
        for _ in range(8):
            crc = (crc >> 1) ^ 0xA001 if crc & 1 else crc >> 1
    return bytes([crc & 0xFF, crc >> 8])


LINE_BAUDS = {3: 1200, 4: 2400, 5: 4800, 6: 9600, 7: 19200}   # baud code, low nibble of a line byte
LINE_PARITIES = "neon"                                          # parity code, line byte bits 7-6


def baud_code(dev):
    return {b: c for c, b in LINE_BAUDS.items()}.get(dev.baud, 6)


def line_byte(dev, held):
    """dev's line as a line byte (parity code << 6 | baud code, as many modules hold it); a held
    parity code naming the same parity stays (n,8,2)."""
    code = held >> 6 & 3
    if LINE_PARITIES[code] != dev.parity:
        code = LINE_PARITIES.find(dev.parity) % 4
    return code << 6 | baud_code(dev)


def move_line(dev, line):
    """dev moves to the baud and parity of a line byte written to it."""
    dev.baud = LINE_BAUDS.get(line & 0x0F, dev.baud)
    dev.parity = LINE_PARITIES[line >> 6 & 3]


class Device:
    """One device on a line: it answers only at its own line settings."""
    name = "device"

    def __init__(self, address=1, baud=9600, parity="n"):
        self.address = address
        self.baud = baud
        self.parity = parity

    def hears(self, baud, parity):
        return baud == self.baud and parity.lower()[:1] == self.parity

    def handle(self, data):
        return None


class LineRegister:
    """Mixin before ModbusDevice: register 4 holds address << 8 | line byte, set from the line the
    module runs on when a request comes (other bits as written); a register write there moves
    it once answered."""

    def function(self, fc, frame):
        held = self.holding.get(4, 0)
        self.holding[4] = self.address << 8 | held & 0x30 | line_byte(self, held)
        reply = super().function(fc, frame)
        if fc == 0x10 and frame[2] << 8 | frame[3] == 4:
            self.address = self.holding[4] >> 8 or self.address
            move_line(self, self.holding[4])
        return reply


class ModbusDevice(Device):
    """Modbus RTU slave over a register memory: reads return what is stored, writes store and
    echo. Function codes other than 01/02/03/04/05/06/0F/10 go to custom()."""

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.holding = {}   # 03/06/10
        self.inputs = {}    # 04 (falls back to holding)
        self.coils = {}     # 01/05/0F
        self.discrete = {}  # 02

    # register memory helpers for the models
    def set_regs(self, start, values, table=None):
        table = self.holding if table is None else table
        for i, v in enumerate(values):
            table[start + i] = v & 0xFFFF

    def get_regs(self, start, count, table=None):
        table = self.holding if table is None else table
        return [table.get(start + i, 0) for i in range(count)]

    def accepts(self, addr):
        return addr == self.address or addr == 0

    def handle(self, data):
        if len(data) < 4 or crc16(data[:-2]) != data[-2:]:
            return None
        addr, fc = data[0], data[1]
        if not self.accepts(addr):
            return None
        body = self.function(fc, data[:-2])
        if body is None or addr == 0 and fc in (5, 6, 0x0F, 0x10):
            return None
        return body + crc16(body)

    def function(self, fc, frame):
        """frame holds address .. last data byte (no CRC); returns reply without CRC."""
        a = self.address
        if fc in (3, 4) and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            table = self.holding if fc == 3 or not self.inputs else self.inputs
            regs = [table.get(start + i, self.holding.get(start + i, 0)) for i in range(count)]
            out = bytes([a, fc, 2 * count & 0xFF])
            for r in regs:
                out += bytes([r >> 8 & 0xFF, r & 0xFF])
            return out
        if fc in (1, 2) and len(frame) >= 6:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            table = self.coils if fc == 1 else self.discrete
            bits = bytearray((count + 7) // 8)
            for i in range(count):
                if table.get(start + i):
                    bits[i // 8] |= 1 << (i % 8)
            return bytes([a, fc, len(bits)]) + bytes(bits)
        if fc == 5 and len(frame) >= 6:
            self.coils[frame[2] << 8 | frame[3]] = frame[4] == 0xFF
            return bytes([a]) + frame[1:6]
        if fc == 6 and len(frame) >= 6:
            self.holding[frame[2] << 8 | frame[3]] = frame[4] << 8 | frame[5]
            return bytes([a]) + frame[1:6]
        if fc == 0x10 and len(frame) >= 7:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for i in range(min(count, (len(frame) - 7) // 2)):
                self.holding[start + i] = frame[7 + 2 * i] << 8 | frame[8 + 2 * i]
            return bytes([a]) + frame[1:6]
        if fc == 0x0F and len(frame) >= 7:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            for i in range(count):
                self.coils[start + i] = bool(frame[7 + i // 8] >> (i % 8) & 1)
            return bytes([a]) + frame[1:6]
        return self.custom(fc, frame)

    def custom(self, fc, frame):
        return bytes([self.address, fc | 0x80, 1])
