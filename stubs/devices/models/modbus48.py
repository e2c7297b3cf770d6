"""MODBUS48 device stand-in: a 48-circuit power monitoring module (driver Modbus48.vb, form Frm48).

Modbus RTU over a register memory, laid out as Modbus48.vb reads it (decimal register numbers):
  0/1 incoming voltage/current range x10 (250 V, 5 A); 2-49 out-line current ranges x10;
  50-52 clock, BCD (YY MM, DD hh, mm ss; it runs); 53 version (0x0102 -> V01.02); 54 zero mask;
  60 pulse type; 61 address; 62-69 four ports (baud index + 2, then 8 and parity 10/20/40 hex);
  70/71 incoming voltage/current ratio; 72-119 out-line current ratios; 120 CT-multiply flags;
  130-178 calibration values x100; 200-207 incoming U x100, I x1000, P x1000, energy x100 (u32);
  208 incoming switches; 209 relay state; 210-223 out-line voltage codes (2 bits each);
  216 switch-module link (0 = ok); 300-347 out-line currents x100; 348-395 powers x100;
  400-495 out-line energies x100 (u32); 500-599 demand; 632-1511 other out-line values.
Custom function codes: 0x13 / 0x12 frozen data (by count / by hour), 0x75 clear energy.
After a write of the port registers (SetPara) it moves to the new address, baud and parity.
"""
import datetime

from devbase import ModbusDevice, crc16

BAUDS = [600, 1200, 2400, 4800, 9600]   # the MODBUS48 baud list (data.sql), code = index + 2
PARITY_CODE = {"n": 0x10, "o": 0x20, "e": 0x40}


def bcd(v):
    return (v // 10) << 4 | v % 10


def unbcd(b):
    return (b >> 4) * 10 + (b & 0xF)


class Modbus48(ModbusDevice):
    name = "MODBUS48"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.clock_offset = datetime.timedelta(0)
        self.set_regs(0, [2500, 50])                      # 250.0 V, 5.0 A
        self.set_regs(2, [50] * 48)                        # 5.0 A per out-line
        self.set_regs(53, [0x0102])                        # version V01.02
        self.set_regs(54, [5])                             # zero mask
        self.set_regs(60, [0, address])                    # pulse type, address
        self.set_regs(70, [1, 1])                          # incoming ratios
        self.set_regs(72, [1] * 48)                        # out-line ratios
        self.set_regs(120, [0])                            # CT-multiply flags
        self.set_regs(130, [100] * 49)                     # calibration 1.00
        self.set_ports()
        self.set_u32(200, [22012, 4876, 1052, 1234567])    # 220.12 V, 4.876 A, 1.052 kW, 12345.67 kWh
        self.set_regs(208, [0x0001, 0x0000])               # incoming switch 1 closed, relay off
        self.set_regs(210, [0x1515] * 14)                  # out-line voltage code 1
        self.set_regs(216, [0])                            # switch-module link ok
        self.set_regs(300, [100 + 7 * i for i in range(48)])         # 1.00 .. 4.29 A
        self.set_regs(348, [20 + 3 * i for i in range(48)])          # 0.20 .. 1.61 kW
        self.set_u32(400, [10000 + 250 * i for i in range(48)])      # 100.00 .. kWh
        self.set_u32(500, [4321, 1080])                              # demand I, S
        self.set_regs(504, [120 + i for i in range(48)])             # out-line current demand
        self.set_regs(552, [30 + i for i in range(48)])              # out-line power demand
        for start, count, base in ((632, 84, 40), (716, 84, 9500), (850, 168, 1), (1018, 168, 1),
                                   (1200, 56, 0), (1256, 56, 0), (1312, 56, 0), (1368, 28, 9600),
                                   (1400, 56, 0), (1456, 56, 0)):
            self.set_regs(start, [base + i % 7 for i in range(count)])

    def set_u32(self, start, values):
        for i, v in enumerate(values):
            self.set_regs(start + 2 * i, [v >> 16 & 0xFFFF, v & 0xFFFF])

    def set_ports(self, count=4):
        """Port registers from the line settings the device answers at (port 1 always)."""
        code = BAUDS.index(self.baud) + 2 if self.baud in BAUDS else 6
        self.set_regs(62, [code, 0x0800 | PARITY_CODE.get(self.parity, 0x10)] * count)

    def clock(self):
        t = datetime.datetime.now() + self.clock_offset
        self.set_regs(50, [bcd(t.year % 100) << 8 | bcd(t.month), bcd(t.day) << 8 | bcd(t.hour),
                           bcd(t.minute) << 8 | bcd(t.second)])

    def function(self, fc, frame):
        if fc in (3, 4):
            self.clock()
            self.set_ports(1)
        if fc == 5 and len(frame) >= 6:              # relay coil -> state register 209
            reply = super().function(fc, frame)
            on = frame[4] == 0xFF
            bit = 1 << (frame[2] << 8 | frame[3])
            r = self.holding.get(209, 0)
            self.holding[209] = r | bit if on else r & ~bit
            return reply
        reply = super().function(fc, frame)
        if fc == 0x10 and len(frame) >= 7:
            start, count = frame[2] << 8 | frame[3], frame[4] << 8 | frame[5]
            if start <= 52 and start + count > 50:
                y, mo = self.holding[50] >> 8, self.holding[50] & 0xFF
                d, h = self.holding[51] >> 8, self.holding[51] & 0xFF
                mi, s = self.holding[52] >> 8, self.holding[52] & 0xFF
                try:
                    t = datetime.datetime(2000 + unbcd(y), unbcd(mo), unbcd(d), unbcd(h),
                                          unbcd(mi), unbcd(s))
                    self.clock_offset = t - datetime.datetime.now()
                except ValueError:
                    pass
            if start <= 63 and start + count > 61:
                self.after = self.new_line
        return reply

    def handle(self, data):
        self.after = None
        reply = super().handle(data)
        if self.after:
            self.after()
        return reply

    def new_line(self):
        """SetPara took effect: the device answers at its new address and settings."""
        self.address = self.holding.get(61, self.address)
        code = self.holding.get(62, 0) & 0xFF
        if 2 <= code < 2 + len(BAUDS):
            self.baud = BAUDS[code - 2]
        par = self.holding.get(63, 0) & 0xFF
        self.parity = {0x10: "n", 0x20: "o", 0x40: "e"}.get(par, self.parity)

    def energies(self):
        total = self.holding.get(206, 0) << 16 | self.holding.get(207, 0)
        outs = [self.holding.get(400 + 2 * i, 0) << 16 | self.holding.get(401 + 2 * i, 0)
                for i in range(48)]
        return total, outs

    def custom(self, fc, frame):
        a = self.address
        if fc in (0x12, 0x13):                      # frozen data: time, total, 48 circuits
            t = datetime.datetime.now() + self.clock_offset
            if fc == 0x12 and len(frame) >= 6:
                stamp = bytes(frame[2:6])          # the hour asked for
            else:
                stamp = bytes([bcd(t.year % 100), bcd(t.month), bcd(t.day), bcd(t.hour)])
            total, outs = self.energies()
            body = bytes([a, fc]) + bytes(frame[2:4]) + stamp + total.to_bytes(4, "big")
            for v in outs:
                body += v.to_bytes(4, "big")
            return body
        if fc == 0x75:                              # clear energy
            self.set_u32(206, [0])
            self.set_u32(400, [0] * 48)
            return bytes([a]) + bytes(frame[1:6])
        return super().custom(fc, frame)


DEVICES = {"MODBUS48": lambda address: Modbus48(address)}
