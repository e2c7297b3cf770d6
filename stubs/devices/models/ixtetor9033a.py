"""Stand-in for the IXTETOR9033A three-phase power meter (driver IXTETOR9033A.vb, form Frm9033).

Modbus RTU slave (the form's ModBus协议 framing).  Registers as the driver decodes them:
  0x0000 x8  search: model 9033, -, U0 (V), I0 x10, address/line-settings byte
             (parity bits 7-6, baud code 3..7 in bits 3-0), Ubb, Ibb, update time/10 (high byte)
  0x0040 x17 Ua Ub Uc Ia Ib Ic P Q S PF (1/10000 of full scale), 4 spare, Pa Pb Pc
  0x000C x4  forward / reverse active energy, 32-bit (raw = kWh * 8640 at 250 V / 5 A)
Writes: FC10 0x0004 x4 (address/line settings, Ubb, Ibb, update time) moves the device to its
new address; FC10 zeros at 0x000C / 0x000E clear the energy.
"""
from devbase import ModbusDevice


class IXTETOR9033A(ModbusDevice):
    name = "IXTETOR9033A"

    def __init__(self, address=1, baud=9600, parity="n"):
        super().__init__(address, baud, parity)
        self.set_regs(0x0000, [0x9033, 0, 250, 50, address << 8 | 0x06, 1, 1, 100 << 8])
        self.set_regs(0x0040, [8800, 8808, 8792, 5000, 5010, 4990, 4180, 1373, 4400, 9500,
                               0, 0, 0, 0, 4180, 4182, 4178])
        self.set_regs(0x000C, [0x0010, 0x46A0, 0x0000, 0x2A30])

    def function(self, fc, frame):
        start = frame[2] << 8 | frame[3] if len(frame) >= 4 else -1
        reply = super().function(fc, frame)
        if fc == 0x10 and start == 0x0004:
            self.address = self.holding[0x0004] >> 8
        return reply


DEVICES = {"IXTETOR9033A": lambda address=1: IXTETOR9033A(address)}
