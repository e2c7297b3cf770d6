"""DLT645 device stand-in: DL/T645-2007 electricity meters, read and set by 001 (WatchDriver.vb).

Stands for the meters on the RS-485 line, which can't be had here. Each meter has its 12-digit
address and a data-item memory (DI -> data bytes, lowest byte first, BCD as the standard lays
them out), and answers the frames WatchDriver builds:
  11h read (DI, DI+NN, DI+NN+time)  -> 91h DI+data; B1h then 12h/B2h.../92h for long items
  12h read follow-up (DI+SEQ)       -> B2h/92h DI+data+SEQ
  13h read address (AA x6)          -> 93h address
  14h write (DI, PA P0P1P2, C0-C3, data) -> 94h, or D4h + error word (password, unknown item)
  15h write address (AA x6)         -> 95h from the new address
  08h broadcast time (99 x6)        -> sets the clock, no reply
  16h freeze (mm hh DD MM, 99 = any)-> 96h; an instant freeze copies the energies to 0501xxxx
  17h baud (one bit per rate)       -> 97h, then the meter listens at the new rate; 04000703
                                       (通信口1 速率特征字) reports the rate it runs at, and a 14h
                                       write there moves it too
  18h password (04000C0N, old, new) -> 98h new password
  19h demand clear, 1Ah meter clear, 1Bh event clear (PA P0P1P2, C0-C3[, DI]) -> 99h/9Ah/9Bh
Unknown items get the error reply (D1h/D4h, error word 02h 无请求数据), a wrong password 04h.
Every data byte goes +33h on the wire; a reply starts with as many FEh as the request had, then
68h, address (low byte first), 68h, C, L, data, CS (sum from the first 68h), 16h.
The clock runs from the PC clock plus an offset that 08h and writes of 04000101/04000102 set.
Passwords of every level start as 000000; the operator code is not checked.
"""
import datetime

from devbase import Device

MAX_DATA = 200          # data bytes per frame; longer items go out in follow-up frames

ERR_OTHER, ERR_NODATA, ERR_PASSWORD, ERR_BAUD = 0x01, 0x02, 0x04, 0x08
BAUD_BITS = {0x02: 600, 0x04: 1200, 0x08: 2400, 0x10: 4800, 0x20: 9600, 0x40: 19200}


def bcd(value, size, decimals=0, signed=False):
    """Number -> BCD bytes, lowest byte first; a negative number sets the top bit."""
    n = int(round(abs(value) * 10 ** decimals))
    digits = ("%0*d" % (size * 2, n))[-size * 2:]
    out = bytearray(int(digits[i:i + 2], 16) for i in range(0, size * 2, 2))[::-1]
    if signed and value < 0:
        out[-1] |= 0x80
    return bytes(out)


def hexdigits(text):
    """'0401' -> bytes 01 04 (the text's last pair first)."""
    return bytes(int(text[i:i + 2], 16) for i in range(0, len(text), 2))[::-1]


def ascii_field(text, size):
    return text.ljust(size)[:size].encode("ascii")[::-1]


def b2(v):
    return (v >> 4) * 10 + (v & 0xF)


def t5(dt):
    """YYMMDDhhmm."""
    return hexdigits(dt.strftime("%y%m%d%H%M"))


class DLT645Meter(Device):
    name = "DLT645"

    def __init__(self, address=1, baud=2400, parity="e"):
        super().__init__(address, baud, parity)
        self.addr = str(address).zfill(12)[-12:]
        self.clock_offset = datetime.timedelta(0)
        self.passwords = {level: "000000" for level in range(10)}
        self.mem = {}
        self.pending = {}       # DI -> data still to go in follow-up frames
        self.fill()

    # ------------------------------------------------------------------ data-item memory ----
    def now(self):
        return datetime.datetime.now() + self.clock_offset

    def put(self, di, data):
        self.mem[di] = bytes(data)

    def fill(self):
        p = self.put
        seed = int(self.addr[-4:]) % 100
        fwd = [1234.56 + seed, 308.64, 412.30, 256.12, 257.50 + seed]
        rev = [12.34, 3.10, 4.02, 2.61, 2.61]
        for di3 in (0x00, 0x01):                       # 组合有功 / 正向有功: 总, 费率1-4
            for t, v in enumerate(fwd):
                p((0x00, di3, t, 0x00), bcd(v, 4, 2))
        for t, v in enumerate(rev):                    # 反向有功
            p((0x00, 0x02, t, 0x00), bcd(v, 4, 2))
        for di2, base in ((0x03, 456.78), (0x04, 23.45), (0x05, 400.01), (0x06, 20.02),
                          (0x07, 3.43), (0x08, 56.77)):  # 组合无功1/2, 第一~四象限无功
            for t in range(5):
                p((0x00, di2, t, 0x00), bcd(base if t == 0 else round(base / 4, 2), 4, 2))
        when = t5(datetime.datetime(2026, 12, 1, 9, 30))
        for di2 in (0x01, 0x02, 0x03, 0x04):           # 最大需量及发生时间: 总, 费率1-4
            for t in range(5):
                p((0x01, di2, t, 0x00), bcd((3.2016, 0.1200, 0.6100, 0.0500)[di2 - 1], 3, 4) + when)
        for i, v in enumerate((220.1, 219.8, 220.5), 1):
            p((0x02, 0x01, i, 0x00), bcd(v, 2, 1))        # 电压 XXX.X V
        for i, v in enumerate((5.012, 4.987, 5.103), 1):
            p((0x02, 0x02, i, 0x00), bcd(v, 3, 3, True))  # 电流 XXX.XXX A
        for di2, vals in ((0x03, (3.3012, 1.1004, 1.0961, 1.1047)),   # 有功功率 kW
                          (0x04, (0.5712, 0.1904, 0.1893, 0.1915)),   # 无功功率 kvar
                          (0x05, (3.3502, 1.1167, 1.1124, 1.1211))):  # 视在功率 kVA
            for i, v in enumerate(vals):
                p((0x02, di2, i, 0x00), bcd(v, 3, 4, True))
        for i, v in enumerate((0.985, 0.986, 0.984, 0.985)):
            p((0x02, 0x06, i, 0x00), bcd(v, 2, 3, True))  # 功率因数
        for i, v in enumerate((9.9, 130.2, 250.1), 1):
            p((0x02, 0x07, i, 0x00), bcd(v, 2, 1))        # 相角
        p((0x02, 0x80, 0x00, 0x01), bcd(0.021, 3, 3, True))   # 零线电流
        p((0x02, 0x80, 0x00, 0x02), bcd(50.00, 2, 2))         # 电网频率
        p((0x02, 0x80, 0x00, 0x03), bcd(3.2988, 3, 4, True))  # 一分钟有功总平均功率
        p((0x02, 0x80, 0x00, 0x04), bcd(3.2016, 3, 4, True))  # 当前有功需量
        p((0x02, 0x80, 0x00, 0x05), bcd(0.5600, 3, 4, True))  # 当前无功需量
        p((0x02, 0x80, 0x00, 0x06), bcd(3.3500, 3, 4, True))  # 当前视在需量
        p((0x02, 0x80, 0x00, 0x07), bcd(31.5, 2, 1, True))    # 表内温度
        p((0x02, 0x80, 0x00, 0x08), bcd(3.62, 2, 2))          # 时钟电池电压
        p((0x02, 0x80, 0x00, 0x09), bcd(6.01, 2, 2))          # 停电抄表电池电压
        p((0x02, 0x80, 0x00, 0x0A), bcd(1024, 4))             # 内部电池工作时间 (分)
        for i in range(6):                             # 编程/电表清零/需量清零/事件清零/校时/时段表编程总次数
            p((0x03, 0x30, i, 0x00), bcd(0, 3))
        # 参数 04xxxxxx
        p((0x04, 0x00, 0x01, 0x03), bcd(15, 1))        # 最大需量周期
        p((0x04, 0x00, 0x01, 0x04), bcd(1, 1))         # 滑差时间
        p((0x04, 0x00, 0x01, 0x05), bcd(80, 2))        # 校表脉冲宽度
        p((0x04, 0x00, 0x01, 0x06), hexdigits("2701010000"))  # 两套时区表切换时间
        p((0x04, 0x00, 0x01, 0x07), hexdigits("2701010000"))  # 两套日时段表切换时间
        for i, v in enumerate((2, 2, 4, 4, 0, 21, 0), 1):
            p((0x04, 0x00, 0x02, i), bcd(v, 2 if i == 5 else 1))   # 时区数 时段表数 时段数 费率数…
        for i, v in enumerate((8, 5, 2, 4, 8, 1, 1), 1):
            p((0x04, 0x00, 0x03, i), bcd(v, 3 if i >= 6 else 1))  # 显示屏数…, CT/PT 变比
        p((0x04, 0x00, 0x04, 0x01), hexdigits(self.addr))     # 通信地址
        p((0x04, 0x00, 0x04, 0x02), hexdigits(self.addr))     # 表号
        p((0x04, 0x00, 0x04, 0x03), ascii_field("ZC" + self.addr, 32))  # 资产管理编码
        p((0x04, 0x00, 0x04, 0x04), ascii_field("220V", 6))   # 额定电压
        p((0x04, 0x00, 0x04, 0x05), ascii_field("1.5A", 6))   # 额定电流
        p((0x04, 0x00, 0x04, 0x06), ascii_field("6A", 6))     # 最大电流
        p((0x04, 0x00, 0x04, 0x07), ascii_field("1.0", 4))    # 有功准确度等级
        p((0x04, 0x00, 0x04, 0x08), ascii_field("2.0", 4))    # 无功准确度等级
        p((0x04, 0x00, 0x04, 0x09), bcd(1200, 3))             # 有功常数
        p((0x04, 0x00, 0x04, 0x0A), bcd(1200, 3))             # 无功常数
        p((0x04, 0x00, 0x04, 0x0B), ascii_field("DTSD-SIM", 10))    # 电表型号
        p((0x04, 0x00, 0x04, 0x0C), ascii_field("2026-01-01", 10))  # 生产日期
        p((0x04, 0x00, 0x04, 0x0D), ascii_field("DL/T645-2007", 16))  # 协议版本号
        for i in range(1, 8):
            p((0x04, 0x00, 0x05, i), bytes(2))         # 电表运行状态字1-7
        for i, v in enumerate((0x05, 0x41, 0x14), 1):
            p((0x04, 0x00, 0x06, i), bytes([v]))       # 有功/无功组合方式特征字
        for i, v in enumerate((0x04, 0x04, 0x08, 0x08, 0x08), 1):
            p((0x04, 0x00, 0x07, i), bytes([v]))       # 通信速率特征字
        p((0x04, 0x00, 0x08, 0x01), bytes([0x7F]))     # 周休日特征字
        p((0x04, 0x00, 0x08, 0x02), bcd(1, 1))         # 周休日采用的日时段表号
        for i, v in enumerate((0x0F, 0x03, 0x03, 0x03, 0x03, 0x03), 1):
            p((0x04, 0x00, 0x09, i), bytes([v]))       # 负荷记录 / 冻结数据模式字
        p((0x04, 0x00, 0x0A, 0x01), hexdigits("01010000"))    # 负荷记录起始时间
        for i in range(2, 8):
            p((0x04, 0x00, 0x0A, i), bcd(15, 2))       # 第1-6类负荷记录间隔时间
        for i, v in enumerate(("0100", "9999", "9999"), 1):
            p((0x04, 0x00, 0x0B, i), hexdigits(v))     # 每月第1-3结算日
        p((0x04, 0x00, 0x0E, 0x01), bcd(10.0, 3, 4))   # 正向有功功率上限值
        p((0x04, 0x00, 0x0E, 0x02), bcd(10.0, 3, 4))   # 反向有功功率上限值
        p((0x04, 0x00, 0x0E, 0x03), bcd(264.0, 2, 1))  # 电压上限值
        p((0x04, 0x00, 0x0E, 0x04), bcd(176.0, 2, 1))  # 电压下限值
        zones = "010101" + "070102" + "010101" * 12                 # 时区 MMDDNN x14
        slots = "000001" + "080002" + "120003" + "180004" + "000001" * 10  # 时段 hhmmNN x14
        for di2 in (0x01, 0x02):
            p((0x04, di2, 0x00, 0x00), b"".join(hexdigits(zones[i:i + 6]) for i in range(0, 84, 6)))
            for n in range(1, 9):
                p((0x04, di2, 0x00, n), b"".join(hexdigits(slots[i:i + 6]) for i in range(0, 84, 6)))
        for n in range(1, 15):
            p((0x04, 0x03, 0x00, n), hexdigits("27010101"))  # 第n公共假日日期及日时段表号
        p((0x04, 0x80, 0x00, 0x01), ascii_field("V1.00", 32))  # 厂家软件版本号
        p((0x04, 0x80, 0x00, 0x02), ascii_field("H1.00", 32))  # 厂家硬件版本号
        p((0x04, 0x80, 0x00, 0x03), ascii_field("SIM", 32))    # 厂家编号
        self.freeze(0x00, datetime.datetime(2026, 12, 1, 0, 0))  # 上1次定时冻结
        self.freeze(0x01, datetime.datetime(2026, 12, 1, 0, 0))  # 上1次瞬时冻结
        self.freeze(0x06, datetime.datetime(2026, 12, 1, 0, 0))  # 上1次日冻结

    def freeze(self, di2, when):
        """Copies the energies and demands into the 'last freeze' items 05 di2 xx 01."""
        self.put((0x05, di2, 0x00, 0x01), t5(when))
        for di1 in range(1, 9):                        # 正向/反向有功, 组合无功1/2, 四象限无功
            self.put((0x05, di2, di1, 0x01),
                     b"".join(self.mem.get((0x00, di1, t, 0x00), bytes(4)) for t in range(5)))
        for di1, src in ((0x09, 0x01), (0x0A, 0x02)):  # 正向/反向有功最大需量及发生时间
            self.put((0x05, di2, di1, 0x01),
                     b"".join(self.mem.get((0x01, src, t, 0x00), bytes(8)) for t in range(5)))
        self.put((0x05, di2, 0x10, 0x01),              # 变量数据: 有功/无功功率 总/A/B/C
                 b"".join(self.mem.get((0x02, di, i, 0x00), bytes(3)) for di in (0x03, 0x04) for i in range(4)))

    def read(self, di):
        """DI tuple -> data bytes, or None where the meter has no such item."""
        di3, di2, di1, di0 = di
        if di == (0x04, 0x00, 0x01, 0x01):            # 日期及星期 YYMMDDWW
            t = self.now()
            return hexdigits(t.strftime("%y%m%d") + "%02d" % ((t.weekday() + 1) % 7))
        if di == (0x04, 0x00, 0x01, 0x02):            # 时间 hhmmss
            return hexdigits(self.now().strftime("%H%M%S"))
        if di in self.mem:
            return self.mem[di]
        if 0xFF in (di2, di1, di0):                    # 数据块: the members in order
            keys = sorted(k for k in self.mem if k[0] == di3
                          and all(w == 0xFF or w == h for w, h in zip(di[1:], k[1:]))
                          and 0xFF not in k)
            if keys:
                return b"".join(self.mem[k] for k in keys)
        return None

    def write(self, di, data):
        """Stores a written item; False where the meter has no such item."""
        if di == (0x04, 0x00, 0x01, 0x01) and len(data) == 4:
            y, m, d = b2(data[3]), b2(data[2]), b2(data[1])
            t = self.now()
            self.clock_offset += datetime.datetime(2000 + y, m, d, t.hour, t.minute, t.second) - t
            return True
        if di == (0x04, 0x00, 0x01, 0x02) and len(data) == 3:
            t = self.now()
            self.clock_offset += t.replace(hour=b2(data[2]), minute=b2(data[1]),
                                           second=b2(data[0])) - t
            return True
        if di not in self.mem or len(self.mem[di]) != len(data) or di[0] != 0x04:
            return False
        self.mem[di] = bytes(data)
        if di == (0x04, 0x00, 0x04, 0x01):
            self.addr = "".join("%02X" % b for b in data[::-1])
        return True

    def count(self, i):
        """Adds one to event counter 0330 0i 00 (编程, 电表清零, 需量清零, 事件清零, 校时)."""
        k = (0x03, 0x30, i, 0x00)
        self.mem[k] = bcd(int("%02X%02X%02X" % tuple(self.mem[k][::-1])) + 1, 3)

    def password_ok(self, pw):
        """pw: PA P0 P1 P2 as on the wire."""
        level = pw[0]
        return level in self.passwords and self.passwords[level] == "%02X%02X%02X" % (pw[3], pw[2], pw[1])

    # ---------------------------------------------------------------------------- frames ----
    def frame(self, fe, control, data=b"", addr=None):
        a = hexdigits(addr or self.addr)
        body = bytes([0x68]) + a + bytes([0x68, control, len(data)]) + bytes((b + 0x33) & 0xFF for b in data)
        return b"\xFE" * fe + body + bytes([sum(body) & 0xFF, 0x16])

    def error(self, fe, control, word):
        return self.frame(fe, control | 0xC0, bytes([word]))

    def handle(self, data):
        bits = {v: k for k, v in BAUD_BITS.items()}
        if self.baud in bits:                          # 通信口1: the line the meter runs on
            self.mem[(0x04, 0x00, 0x07, 0x03)] = bytes([bits[self.baud]])
        fe = 0
        while fe < len(data) and data[fe] == 0xFE:
            fe += 1
        f = data[fe:]
        if len(f) < 12 or f[0] != 0x68 or f[7] != 0x68:
            return None
        n = f[9]
        if len(f) < 12 + n or f[11 + n] != 0x16 or sum(f[:10 + n]) & 0xFF != f[10 + n]:
            return None
        addr = "".join("%02X" % b for b in f[6:0:-1])
        c = f[8]
        d = bytes((b - 0x33) & 0xFF for b in f[10:10 + n])
        if addr == "999999999999":
            if c == 0x08 and n == 6:                   # 广播校时 ss mm hh DD MM YY
                t = datetime.datetime(2000 + b2(d[5]), b2(d[4]), b2(d[3]), b2(d[2]), b2(d[1]), b2(d[0]))
                self.clock_offset = t - datetime.datetime.now()
                self.count(4)
            elif c == 0x16 and n == 4:
                self.freeze_cmd(d)
            return None
        wildcard = all(x in ("A", y) for x, y in zip(addr, self.addr))
        if not wildcard:
            return None
        if c == 0x13:
            return self.frame(fe, 0x93, hexdigits(self.addr))
        if c == 0x15 and n == 6:
            self.write((0x04, 0x00, 0x04, 0x01), d)
            return self.frame(fe, 0x95)
        if c == 0x11 and n == 10 and d[3] == 0x06:
            return self.load_records(fe, tuple(d[3::-1]), d[4], d[5:10])
        if c == 0x11 and n >= 4:
            return self.read_reply(fe, tuple(d[3::-1]))
        if c == 0x12 and n == 5:
            return self.follow_up(fe, tuple(d[3::-1]), d[4])
        if c == 0x14 and n >= 12:
            di = tuple(d[3::-1])
            if not self.password_ok(d[4:8]):
                return self.error(fe, c, ERR_PASSWORD)
            if not self.write(di, d[12:]):
                return self.error(fe, c, ERR_NODATA)
            self.count(0)
            if di == (0x04, 0x00, 0x07, 0x03) and d[12] in BAUD_BITS:
                self.baud = BAUD_BITS[d[12]]
            return self.frame(fe, 0x94)
        if c == 0x16 and n == 4:
            self.freeze_cmd(d)
            return self.frame(fe, 0x96)
        if c == 0x17 and n == 1:
            if d[0] not in BAUD_BITS:
                return self.error(fe, c, ERR_BAUD)
            reply = self.frame(fe, 0x97, d)
            self.baud = BAUD_BITS[d[0]]
            return reply
        if c == 0x18 and n == 12:
            level = d[0] - 1
            old, new = d[4:8], d[8:12]
            if d[1:4] != b"\x0C\x00\x04" or not 0 <= level <= 9 or not self.password_ok(old) \
                    or old[0] > level or new[0] != level:
                return self.error(fe, c, ERR_PASSWORD)
            self.passwords[level] = "%02X%02X%02X" % (new[3], new[2], new[1])
            return self.frame(fe, 0x98, new)
        if c in (0x19, 0x1A, 0x1B) and n >= 8:
            if not self.password_ok(d[0:4]):
                return self.error(fe, c, ERR_PASSWORD)
            if c in (0x19, 0x1A):                      # 需量清零 (and 电表清零: energies too)
                for k in list(self.mem):
                    if k[0] == 0x01 or (c == 0x1A and k[0] == 0x00):
                        self.mem[k] = bytes(len(self.mem[k]))
            self.count({0x19: 2, 0x1A: 1, 0x1B: 3}[c])
            return self.frame(fe, c | 0x80)
        return self.error(fe, c, ERR_OTHER)

    def freeze_cmd(self, d):
        """mm hh DD MM; all 99h is an instant freeze, else the time is kept as 定时冻结时间."""
        if all(b == 0x99 for b in d):
            self.freeze(0x01, self.now())
        else:
            self.put((0x04, 0x00, 0x12, 0x01), bytes(d))

    def read_reply(self, fe, di):
        data = self.read(di)
        if data is None:
            return self.error(fe, 0x11, ERR_NODATA)
        head = bytes(di[::-1])
        if len(data) <= MAX_DATA:
            self.pending.pop(di, None)
            return self.frame(fe, 0x91, head + data)
        self.pending[di] = data[MAX_DATA:]
        return self.frame(fe, 0xB1, head + data[:MAX_DATA])

    def load_records(self, fe, di, count, when):
        """06 0n 00 01: up to NN records from the given time (mm hh DD MM YY) on, one each
        负荷记录间隔 (04000A0(n+1), minutes), none later than the meter clock. A record is
        YYMMDDhhmm and the class's items: 1 U(3x2) I(3x3) f(2); 2 P(4x3) Q(4x3); 3 PF(4x2);
        4 正向/反向有功, 组合无功1/2 总电能 (4x4)."""
        kind = di[1]
        if di[2:] != (0x00, 0x01) or not 1 <= kind <= 4:
            return self.error(fe, 0x11, ERR_NODATA)
        try:
            t = datetime.datetime(2000 + b2(when[4]), b2(when[3]), b2(when[2]), b2(when[1]), b2(when[0]))
        except ValueError:
            return self.error(fe, 0x11, ERR_OTHER)
        step = int("%02X%02X" % tuple(self.mem.get((0x04, 0x00, 0x0A, kind + 1), b"\x15\x00")[::-1]))
        t += datetime.timedelta(minutes=(-(t.hour * 60 + t.minute)) % max(step, 1))
        out = b""
        for k in range(count):
            if t > self.now():
                break
            w = (t.hour * 60 + t.minute) / 1440.0       # the day's load shape, 0..1
            load = 0.6 + 0.4 * abs(1 - 2 * w)
            if kind == 1:
                rec = b"".join(bcd(v + 0.5 * load, 2, 1) for v in (219.6, 219.3, 220.0)) + \
                      b"".join(bcd(v * load, 3, 3, True) for v in (5.012, 4.987, 5.103)) + bcd(50.00, 2, 2)
            elif kind == 2:
                rec = b"".join(bcd(v * load, 3, 4, True) for v in (3.3012, 1.1004, 1.0961, 1.1047,
                                                                   0.5712, 0.1904, 0.1893, 0.1915))
            elif kind == 3:
                rec = b"".join(bcd(v, 2, 3, True) for v in (0.985, 0.986, 0.984, 0.985))
            else:
                hours = (self.now() - t).total_seconds() / 3600.0
                rec = b"".join(bcd(max(v - 3.3 * hours * r, 0), 4, 2) for v, r in
                               ((1234.56, 1), (12.34, 0), (456.78, 0.17), (23.45, 0)))
            out += t5(t) + rec
            t += datetime.timedelta(minutes=step)
        if not out:
            return self.error(fe, 0x11, ERR_NODATA)
        return self.frame(fe, 0x91, bytes(di[::-1]) + out)

    def follow_up(self, fe, di, seq):
        rest = self.pending.get(di)
        if rest is None:
            return self.error(fe, 0x12, ERR_NODATA)
        head = bytes(di[::-1])
        if len(rest) <= MAX_DATA:
            del self.pending[di]
            return self.frame(fe, 0x92, head + rest + bytes([seq]))
        self.pending[di] = rest[MAX_DATA:]
        return self.frame(fe, 0xB2, head + rest[:MAX_DATA] + bytes([seq]))


def meter(address):
    return DLT645Meter(address)


DEVICES = {"DLT645": meter}
