"""Device stand-in: the switch-input modules that FrmJMPD tests, JMPDKGL (42 inputs, driver JMPD)
and LCPU48 (48 inputs and one relay, driver LCPU48).

Stand-in for the real modules, which can't be had here. Modbus RTU over a register memory (see
devbase.ModbusDevice), laid out as the drivers read it:
  0000 address, 0001/0003 baud code (list index + 2), 0002/0004 parity 0010/0020/0040 (n/o/e)
  (both ports start as the line the device sits on; a SetPara moves it to port 1's setting),
  0005 version (decimal digits, 102 = V01.02), 0006..0008 input bits (channel 1 = bit 7 of the
  first byte), 0009 relay state (LCPU48; 0x05 on coil 0 switches it).
"""
from devbase import ModbusDevice


BAUDS = [600, 1200, 2400, 4800, 9600]      # the catalogue's list; code = index + 2
PARITY = {"n": 0x10, "o": 0x20, "e": 0x40}


class KGL(ModbusDevice):
    name = "JMPDKGL"
    set_up = False

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [address, 6, 0x0010, 6, 0x0010, 102])
        self.set_regs(0x0006, [0xA5C3, 0x0F0F, 0x8040])   # a mix of inputs on and off
        self.set_regs(0x0009, [1])                         # relay on

    def function(self, fc, frame):
        if not self.set_up:                                # the ports as the line it sits on
            self.set_regs(0x0001, [BAUDS.index(self.baud) + 2, PARITY[self.parity]] * 2)
            self.set_up = True
        if fc == 0x10 and (frame[2] << 8 | frame[3]) == 0:
            reply = super().function(fc, frame)
            self.address = self.holding[0] & 0xFF          # a new address takes effect at once
            if frame[5] == 5:                              # SetPara: port 1 takes its new setting
                self.baud = BAUDS[self.holding[1] - 2]
                self.parity = {v: k for k, v in PARITY.items()}[self.holding[2] & 0xFF]
            return reply
        if fc == 5 and (frame[2] << 8 | frame[3]) == 0:
            self.holding[0x0009] = 1 if frame[4] == 0xFF else 0
        return super().function(fc, frame)


class PU48(KGL):
    name = "LCPU48"


DEVICES = {
    "JMPDKGL": lambda address: KGL(address),
    "LCPU48": lambda address: PU48(address),
}
