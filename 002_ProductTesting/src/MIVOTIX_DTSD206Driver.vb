''' <summary>
''' Builds request frames for a meter on a Modbus-style serial link and turns its replies into
''' ModuleValue records. Each read builder returns an eight-byte frame: address, function 03, start
''' register, register count, and a CRC sent low byte first. SetPara and SetDN build function-10
''' write frames from a ModuleValue. DealData takes a reply back, lets JudgeCheck accept or reject
''' it, then picks a decoder by function code and total length. Where lengths collide it also reads
''' the shared CommandName, which the caller must set before sending the request and which each
''' branch that matches a tag clears, so a tagged request's reply must reach DealData before the
''' next tag is set. Readings land in ValueHsh as number, unit and time, and single-group reads also
''' fill DNArr in register order.
''' </summary>
Public Class MIVOTIX_DTSD206Driver
    ''' <summary>
    ''' Members count up from SearchData = 1, so a ModuleValue whose DataType is still 0 matched no
    ''' decode branch.
    ''' </summary>
    Enum CommandType
        '功能蓝色扫描部分

        SearchData = 1
        ''' <summary>
        ''' ReadDcs has the value 2 and tags the 51-byte reply scaled from U0, I0 and the two
        ''' ratios. Members are numbered implicitly from SearchData, so inserting one in the middle
        ''' shifts the value of every member after it.
        ''' </summary>
        ReadDcs
        ''' <summary>
        ''' ReadElec tags the 29-byte reply of six energy counters, decoded only while CommandName
        ''' is empty.
        ''' </summary>
        ReadElec
        ''' <summary>
        ''' ReadDCSSJ tags the 81-byte reply, whose voltages, currents, powers and power factors
        ''' need no scaling arguments.
        ''' </summary>
        ReadDCSSJ
        ''' <summary>
        ''' ReadElecSJ tags the 153-byte reply that carries every energy group from &amp;HA0 to
        ''' &amp;HE9 in one frame.
        ''' </summary>
        ReadElecSJ
        ''' <summary>
        ''' The five members from here to ReadSJElecZHWG2 tag 25-byte single-group replies, chosen
        ''' by the group name held in CommandName. In order they match ReadElecSJ with Index 0 to 4,
        ''' that is start registers &amp;HA0, &amp;HAA, &amp;HB4, &amp;HBE and &amp;HC8.
        ''' </summary>
        ReadSJEelcZHYG      '综合
        ReadSJElecZXYG      '正向
        ReadSJElecFXYG      '反向
        ReadSJElecZHWG1        '组合无功1
        ReadSJElecZHWG2        '组合无功2
        ''' <summary>
        ''' ReadSJElec4XX tags the 21-byte quadrant reply, ReadSJElecWG the 13-byte reactive-total
        ''' reply and ReadSJElecYG the 29-byte per-phase reply read under its own tag.
        ''' </summary>
        ReadSJElec4XX
        ReadSJElecWG    '选无功
        ReadSJElecYG    '选有功
        ''' <summary>
        ''' ReadPara tags a parameter reply of 17 or 19 bytes. SetPara tags the function-10 echo
        ''' whose start register is 2.
        ''' </summary>
        ReadPara
        SetPara
        ''' <summary>
        ''' Each member from here to the end tags a SetDN echo by the start register it reports. In
        ''' member order these are &amp;HA0, &amp;HAA, &amp;HB4, &amp;HBE, &amp;HC8, &amp;HD2,
        ''' &amp;HDA and &amp;HDE, the same order as SetDN's Index 0 to 7.
        ''' </summary>
        SetSJEelcZHYG
        SetSJElecZXYG
        SetSJElecFXYG
        SetSJElecZHWG1
        SetSJElecZHWG2
        SetSJElec4XX
        SetSJElecWG
        SetSJElecYG
    End Enum
    ''' <summary>
    ''' One decoded reply, or the settings passed to SetPara and SetDN. After a read, ValueHsh maps
    ''' a quantity name to "number,unit,time"; for SetDN it holds the numbers to write. DNArr keeps
    ''' the numbers of a single-group read in register order.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        ''' <summary>
        ''' DealData fills Addr from the reply. SetPara writes it into the high byte of the second
        ''' parameter register, so it must fit 0 to 255.
        ''' </summary>
        Public Addr As Integer
        ''' <summary>
        ''' U0 keeps 250 until a search reply overwrites it with the raw voltage register. SetPara
        ''' never sends it.
        ''' </summary>
        Public U0 As Integer = 250
        ''' <summary>
        ''' SetPara sends I0 in tenths, so the default of 5 goes out as 50. The search and 19-byte
        ''' parameter replies divide the register by 10 back into this Integer.
        ''' </summary>
        Public I0 As Integer = 5
        ''' <summary>
        ''' Ubb and Ibb default to 1 and travel as whole 16-bit registers both ways, high byte
        ''' first.
        ''' </summary>
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' Btl receives the shared P_BTL, and only a search reply sets it.
        ''' </summary>
        Public Btl As String
        Public Verfy As String
        ''' <summary>
        ''' ModType stays empty except after a search reply, which stores either the model name or
        ''' the placeholder of asterisks.
        ''' </summary>
        Public ModType As String = ""
        Public DataType As CommandType
        ''' <summary>
        ''' GatherTime is the local clock when the reply is decoded, in yyyy-MM-dd HH:mm:ss form,
        ''' not a time taken from the meter.
        ''' </summary>
        Public GatherTime As String
        ''' <summary>
        ''' ValueHsh stays Nothing after search, parameter and write-echo replies, so a reader must
        ''' check it first. SetDN needs it filled and walks it in insertion order.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        ''' <summary>
        ''' BtlIndex runs 0 to 4 and is sent as BtlIndex + 3 in the low nibble of the status byte.
        ''' </summary>
        Public BtlIndex As Integer
        ''' <summary>
        ''' VerfyIndex runs 0 to 3 and fills the two top bits of the same status byte.
        ''' </summary>
        Public VerfyIndex As Integer
        ''' <summary>
        ''' MCData is the seventh and last parameter register, a plain unsigned 16-bit value.
        ''' </summary>
        Public MCData As Integer
        ''' <summary>
        ''' The three direction flags mean True for a 0 bit in the frame and False for a 1 bit, in
        ''' both SetPara and DealData.
        ''' </summary>
        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean
        ''' <summary>
        ''' ZXStr is a string of six 0 and 1 characters that becomes the low six bits of the sixth
        ''' parameter register's low byte.
        ''' </summary>
        Public ZXStr As String
        ''' <summary>
        ''' Each instance starts with its own empty list. DealData replaces it with a fresh list for
        ''' the single-group replies and leaves it empty otherwise.
        ''' </summary>
        Public DNArr As New ArrayList
    End Class

    '20150317
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Reads 6 registers from register 0, and the 17-byte reply is decoded as a search reply.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        ' Addr must fit a byte, 0 to 255.
        DataByte(0) = Addr
        ' Function code 03 asks for a block of holding registers. Every read builder here shares
        ' this header and differs only in start register and count.
        DataByte(1) = &H3
        ' Start register and register count are two bytes each, high byte first, so start 0 is 00
        ' 00 and a count of 6 is 00 06.
        DataByte(2) = 0
        DataByte(3) = 0
        DataByte(4) = 0
        ' Six registers make a 17-byte reply. DealData reads that reply as a search reply unless
        ' CommandName holds the parameter tag, which shares this length.
        DataByte(5) = &H6
        ' The CRC runs over the six header bytes only, and its two bytes are appended low byte
        ' first, as in Modbus RTU.
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        ' Padding keeps four hex digits even for small values. For example, a CRC of &H3F gives
        ' "003F", appended as 3F 00.
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        ' byte1 is the CRC's high byte and byte2 its low byte. Val of an "&H" string yields the
        ' number, which narrows to Byte on assignment.
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ' ReDim Preserve keeps the six header bytes the CRC was computed over and adds room for
        ' the two check bytes.
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function

    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads 23 registers from &H40, and the 51-byte reply is scaled from U0, I0 and the two
        ' ratios.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' Start register &H40 is 64, the first register of the scaled measurement block.
        DataByte(3) = &H40
        DataByte(4) = 0
        ' &H17 is 23 registers: three voltages, three currents, total P, Q, S and power factor,
        ' frequency, then three phase values each of P, Q, S and power factor.
        DataByte(5) = &H17
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function

    '读有功、无功
    Public Function ReadElec(ByVal Addr As Integer)
        ' Reads 12 registers from &H0C, which are six 32-bit energy counters. The 29-byte reply is
        ' decoded only when CommandName is empty.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        ' With no As clause this function is typed as returning Object, but the value it hands
        ' back is still the Byte array built here.
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        DataByte(3) = &HC
        DataByte(4) = 0
        ' Twelve registers are six counters of two registers each, which DealData reads at bytes 3
        ' to 26 of the reply.
        DataByte(5) = &HC
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function
    '实表设置读电压电能数据
    Public Function ReadDataSJ(ByVal Addr As Integer) As Object
        ' Reads 38 registers from &H6C, and the 81-byte reply is already in engineering units.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' &H6C is register 108, and 38 registers from it end at &H91, below the energy area that
        ' starts at &HA0.
        DataByte(3) = &H6C
        DataByte(4) = 0
        ' &H26 is 38 registers. Voltages, frequency and power factors take one register each,
        ' while currents and powers take two, which is why the 81-byte decoder steps by two or
        ' four bytes.
        DataByte(5) = &H26
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function

    '实表设置读有功、无功
    Public Function ReadElecSJ(ByVal Addr As Integer, ByVal Index As Integer) As Object
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' Index 0 to 4 gives start registers 160, 170, 180, 190 and 200 (&HA0 to &HC8), each a
        ' group of five 32-bit counters. The start byte must stay within 0 to 255, so Index can be
        ' at most 9.
        DataByte(3) = 160 + 10 * Index
        DataByte(4) = 0
        ' Ten registers give a 25-byte reply, which DealData decodes only by the group name in
        ' CommandName. Index 0 needs 组合有功电能, 1 正向有功电能, 2 反向有功电能, 3 组合无功1电能 and 4 组合无功2电能, matching
        ' the block order of the 153-byte reply.
        DataByte(5) = &HA
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function
    '实表设置四象限功率电能
    Public Function ReadElecSJ4xx(ByVal Addr As Integer) As Object
        ' Reads the 8 quadrant registers at &HD2, and the reply is 21 bytes.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' &HD2 is 210, the first register after the five ten-register groups that end at &HD1.
        DataByte(3) = &HD2
        DataByte(4) = 0
        ' Eight registers are four unsigned 32-bit quadrant counters. DealData tags their 21-byte
        ' reply as ReadSJElec4XX without reading CommandName.
        DataByte(5) = &H8
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function
    '实表设置无功
    Public Function ReadElecSJWG(ByVal Addr As Integer) As Object
        ' Reads 4 registers at &HDA, the forward and reverse reactive totals, and the reply is 13
        ' bytes.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' &HDA follows the four quadrant counters, which occupy &HD2 to &HD9.
        DataByte(3) = &HDA
        DataByte(4) = 0
        ' Thirteen bytes is the only handled reply length for four registers, so this read needs
        ' no CommandName.
        DataByte(5) = &H4
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function
    '实表设置读有功电能
    Public Function ReadElecSJYG(ByVal Addr As Integer) As Object
        ' Reads 12 registers at &HDE, six per-phase counters. Its 29-byte reply needs CommandName
        ' "单相有功电能".
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' &HDE follows the two reactive totals at &HDA to &HDD.
        DataByte(3) = &HDE
        DataByte(4) = 0
        ' Twelve registers give 29 bytes, the same length as ReadElec, so the per-phase tag must
        ' be set before sending or the reply is decoded as ReadElec data.
        DataByte(5) = &HC
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function
    '实表设置读有功、无功
    Public Function ReadElecSJ(ByVal Addr As Integer) As Object
        ' This reads 74 registers from &HA0, covering in one frame every window the single-group
        ' reads use, up to &HE9. The reply is 153 bytes.
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        ' This overload differs from the indexed one only in its argument count, which selects it.
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        DataByte(3) = &HA0
        DataByte(4) = 0
        ' &H4A is 74 registers: five groups of ten, then eight quadrant, four reactive-total and
        ' twelve per-phase registers.
        DataByte(5) = &H4A
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function

    '读通信地址、日期、时间、波特率、测量元件编程时间，事件记录等参数配置，从02H地址开始
    Public Function ReadPara(ByVal Addr As Integer)
        ' Reads 7 registers from register 2, and the 19-byte reply is decoded when CommandName is
        ' "读参数配置".
        Dim DataByte(5) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        DataByte(1) = &H3
        DataByte(2) = 0
        ' Register 2 is where SetPara writes, so the seven registers read here are the ones it
        ' sets, in the same order.
        DataByte(3) = &H2
        DataByte(4) = 0
        ' Seven registers give 19 bytes. Without the parameter tag, DealData returns that reply
        ' with DataType 0.
        DataByte(5) = &H7
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve DataByte(7)
        DataByte(6) = byte2
        DataByte(7) = byte1
        Return DataByte
    End Function

    '设置通信地址、日期、时间、波特率、测量元件编程时间，事件记录等参数配置，从02H地址开始，必须先设置
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' The frame is 21 bytes before the CRC: address, function &H10, start register 2, register
        ' count 7 and byte count 14. Seven big-endian registers follow, in the same order ReadPara
        ' returns them.
        Dim DataByte(20) As Byte
        Dim CRCHex As String
        DataByte(0) = Addr
        ' Function &H10 writes several registers. DealData recognises the echo by start register 2
        ' alone.
        DataByte(1) = &H10
        DataByte(2) = 0
        DataByte(3) = &H2
        DataByte(4) = 0
        DataByte(5) = &H7
        ' &HE is 14, two bytes for each of the seven registers.
        DataByte(6) = &HE
        ' I0 is sent in tenths, so I0 = 5 gives 50, sent as bytes 00 32. I0 × 10, Ubb, Ibb and
        ' MCData must each lie in 0 to 65535, or the high or low byte will not fit a Byte.
        DataByte(7) = Val(Mv.I0 * 10) \ 256
        DataByte(8) = Val(Mv.I0 * 10) Mod 256
        ' The address stored in the meter comes from Mv.Addr, which can differ from the Addr the
        ' frame is sent to.
        DataByte(9) = Mv.Addr
        ' Byte 10 carries the verify setting in its top two bits and BtlIndex + 3 in its low four
        ' bits, the layout DealData reads back. DealData maps 0011 to 0111 back to BtlIndex 0 to
        ' 4, so only those values round-trip. A BtlIndex above 6 makes a two-digit number that no
        ' longer fits one hex digit.
        Dim Binstr = Strings.Right(LocalData.Bin(Mv.VerfyIndex, ""), 2) & "00"
        Binstr = LocalData.BCDToHex(Binstr)
        ' Str puts a leading space before a non-negative number, which Trim removes, so BtlIndex 1
        ' appends the single digit 4.
        Binstr = (Binstr + Strings.Trim(Str(Mv.BtlIndex + 3)))
        ' For example, VerfyIndex 2 and BtlIndex 1 give "84", so byte 10 is &H84, which DealData
        ' reads back as top bits 10 and low bits 0100. The trailing & asks Val for a Long reading
        ' of the digits.
        DataByte(10) = Val("&H" & Binstr & "&")
        ' Val here works through the Integer's string form, and \ is integer division, so Ubb =
        ' 300 gives the bytes 01 2C.
        DataByte(11) = Val(Mv.Ubb) \ 256
        DataByte(12) = Val(Mv.Ubb) Mod 256
        DataByte(13) = Val(Mv.Ibb) \ 256
        DataByte(14) = Val(Mv.Ibb) Mod 256
        ' Binstr is reused for the flag nibble, so it is reset first.
        Binstr = ""
        ' The direction flags form the bit string 0CBA, with 0 for True and 1 for False. For
        ' example, IAfx True, IBfx False and ICfx True give "0010". DealData reads A from the
        ' fourth character, B from the third and C from the second.
        If Mv.IAfx Then
            ' A goes in first and each later flag is put in front of it, so A ends up rightmost
            ' and C second from the left.
            Binstr = Binstr & "0"
        Else
            Binstr = Binstr & "1"
        End If
        If Mv.IBfx Then
            Binstr = "0" & Binstr
        Else
            Binstr = "1" & Binstr
        End If
        If Mv.ICfx Then
            Binstr = "0" & Binstr
        Else
            Binstr = "1" & Binstr
        End If
        ' This leading 0 fills the nibble's top bit, which DealData never reads.
        Binstr = "0" & Binstr
        Binstr = LocalData.BCDToHex(Binstr)
        ' The high byte of this register is always 50, and DealData does not read it back.
        DataByte(15) = 50
        ' Only the low nibble is set, a value from 0 to 15, so the example flags make byte 16
        ' &H02.
        DataByte(16) = Val("&H" & Binstr & "&")
        ' The sixth register's high byte is always 0.
        DataByte(17) = 0
        ' Binstr is cleared again before the ZXStr byte is built.
        Binstr = ""
        ' ZXStr supplies the low six bits, and the two leading zeros restore a full byte that
        ' DealData strips again. ZXStr should hold six characters so the Left and Right halves are
        ' four characters each.
        Binstr = "00" & Mv.ZXStr
        ' For example, ZXStr "101010" becomes "00101010", whose halves give "2" and "A", so byte
        ' 18 is &H2A.
        Binstr = LocalData.BCDToHex(Left(Binstr, 4)) + LocalData.BCDToHex(Right(Binstr, 4))
        DataByte(18) = Val("&H" & Binstr & "&")
        ' MCData is the seventh register. DealData reads it from the last two data bytes of either
        ' parameter reply.
        DataByte(19) = Val(Mv.MCData) \ 256
        DataByte(20) = Val(Mv.MCData) Mod 256
        ' The CRC covers all 21 bytes, header and payload together.
        Dim StrCRC As Long = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(StrCRC), 4)
        Dim byte1 As Byte = Val("&H" & CRCHex.Substring(0, 2))
        Dim byte2 As Byte = Val("&H" & CRCHex.Substring(2, 2))
        ' The final frame is 23 bytes.
        ReDim Preserve DataByte(22)
        ' As in the read frames, the low CRC byte goes first.
        DataByte(21) = byte2
        DataByte(22) = byte1
        Return DataByte
    End Function
    '设置类
    '设置通信地址、日期、时间、波特率、测量元件编程时间，事件记录等参数配置，从02H地址开始，必须先设置
    '地址、波段、开关 000字段11-15     000字段 345、标定位9
    Public Function SetDN(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer) As Object
        ' Mv.ValueHsh must not be Nothing. An empty dictionary still yields a 12-byte frame: the
        ' ten header bytes with no payload, then the CRC.
        Dim Hsh As Dictionary(Of String, String) = Mv.ValueHsh
        ' The frame holds ten header bytes plus four bytes per value, before the two CRC bytes
        ' added below.
        Dim DataByte(Hsh.Count * 4 - 1 + 10) As Byte
        Dim Qstr As String
        Dim CRCHex As String
        Dim Fs As Byte
        Dim sValue() As Double
        Dim Qs As Long
        Dim Bs As Byte
        '1,2,3,4,5设置的是第1第2第3第4第5功率分量
        '6设置的是第1第2象限无功电能功率分量
        '7设置的是第3第4象限无功电能功率分量
        '8设置的是组合电能1费率功率分量
        DataByte(0) = &H44
        DataByte(1) = &H4C
        DataByte(2) = &H53
        DataByte(3) = Addr
        ' Function &H10 writes several registers, as in SetPara.
        DataByte(4) = &H10
        DataByte(5) = 0
        ' Index picks the register group and fixes its register and byte counts. 0 to 4 write 10
        ' registers (five values) at 160 + 10 × Index, 5 writes 8 registers (four values) at &HD2,
        ' 6 writes 4 registers (two values) at &HDA, and 7 writes 12 registers (six values) at
        ' &HDE. Hsh.Count must match, because the payload size comes from Hsh while these header
        ' counts do not. Any other Index leaves bytes 6 to 9 at zero.
        If Index >= 0 And Index <= 4 Then
            ' For example, Index 2 gives start 180 (&HB4), 10 registers (&HA) and 20 data bytes
            ' (&H14). The high bytes of start and count are always 0.
            DataByte(6) = 160 + 10 * Index
            DataByte(7) = 0
            DataByte(8) = &HA
            DataByte(9) = &H14
        ElseIf Index = 5 Then
            DataByte(6) = &HD2
            DataByte(7) = 0
            DataByte(8) = &H8
            DataByte(9) = &H10
        ElseIf Index = 6 Then
            DataByte(6) = &HDA
            DataByte(7) = 0
            DataByte(8) = &H4
            DataByte(9) = &H8
        ElseIf Index = 7 Then
            DataByte(6) = &HDE
            DataByte(7) = 0
            DataByte(8) = &HC
            DataByte(9) = &H18
        End If
        ' sValue holds each number scaled to hundredths, ready for hex conversion.
        ReDim sValue(Hsh.Count - 1)
        Qstr = ""
        ' TData holds one "&Hxx" string per payload byte, four per value.
        Dim TData(Hsh.Count * 4 - 1) As Object
        ' Values are taken in the dictionary's enumeration order, so the caller must add the
        ' entries in register order.
        For i = 0 To Hsh.Count - 1
            ' Only keys starting with 组合 keep their sign, and a negative value there is encoded by
            ' LocalData.FBMDATA4. The read side passes these registers through BMData4. All other
            ' values are sent as their absolute value.
            If (Strings.Left(Hsh.Keys(i).ToString.Trim, 2) = "组合") Then
                If ((Val(Hsh.Values(i))) < 0) Then
                    sValue(i) = Math.Abs(Hsh.Values(i) * 100)
                    sValue(i) = LocalData.FBMDATA4(Hsh.Values(i))
                Else
                    sValue(i) = Hsh.Values(i) * 100
                End If
            Else
                ' A negative value under any other key is sent as its magnitude, so -5.5 becomes
                ' 550.
                sValue(i) = (Math.Abs(Hsh.Values(i) * 100))
            End If
            ' Each value becomes eight hex digits, most significant first. For example, 12.34 ×
            ' 100 = 1234 = &H4D2 gives "000004D2", which becomes the bytes 00 00 04 D2.
            Qstr += Strings.Right("00000000" + LocalData.Qhex(sValue(i)), 8)
        Next
        ' Mid is 1-based, so byte i takes characters 2i+1 and 2i+2. Byte 0 takes the first two hex
        ' digits, byte 4 starts the second value.
        For i = 0 To Hsh.Count * 4 - 1
            TData(i) = "&H" & Mid(Qstr, 2 * i + 1, 2)
        Next
        For i = 0 To UBound(TData)
            ' Each "&Hxx" string is converted to its byte value when stored into the Byte array.
            DataByte(10 + i) = TData(i)
        Next
        ' The CRC covers the three prefix bytes as well as the register frame.
        Qs = LocalData.CRC(DataByte)
        CRCHex = Strings.Right("0000" & Hex(Qs), 4)
        Fs = Val("&H" + CRCHex.Substring(0, 2))
        Bs = Val("&H" + CRCHex.Substring(2, 2))
        ' ReDim Preserve keeps header and payload and adds the two CRC bytes, low byte first.
        ReDim Preserve DataByte(Hsh.Count * 4 - 1 + 12)
        DataByte(Hsh.Count * 4 - 1 + 11) = Bs
        DataByte(Hsh.Count * 4 - 1 + 12) = Fs
        Return DataByte
    End Function
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' Decodes one reply frame into a ModuleValue. U0, I0, Ubb and Ibb scale only the 51-byte
        ' reply and the ReadElec 29-byte reply. Returns Nothing when JudgeCheck rejects the frame
        ' or the function code is not handled.
        Dim N As Integer
        Dim Mu As String
        ' A fresh ModuleValue per call means any field the chosen branch does not set keeps its
        ' declared default, such as I0 = 5 and DataType 0.
        Dim M As ModuleValue = New ModuleValue
        Dim KeyValue As String
        Dim Qstr As String
        ' Hsh.Add throws on a repeated key, so every name added within one branch must be
        ' distinct.
        Dim Hsh = New Dictionary(Of String, String)
        ' RegNum is a Double, so a full 32-bit unsigned count up to 4294967295 is held exactly.
        Dim RegNum As Double
        Dim U1, I1 As Double
        Dim Status As String
        ' Ratio is set to 1 and never changed, so every Ratio factor below leaves its value as it
        ' is.
        Dim Ratio As Double = 1
        ' Pgl starts at 0 and is set only in the 51-byte and ReadElec 29-byte branches, the only
        ' ones that use it.
        Dim Pgl As Double = 0
        ' SDNArr collects numbers in register order and is attached to M only by the single-group
        ' branches.
        Dim SDNArr As New ArrayList
        '计算标度
        Ratio = 1
        U1 = 0
        I1 = 0
        Status = ""
        '去掉前导码之后判断是否减去55，不是则程序结束 
        If JudgeCheck(Data) Then
            ' Replies to function 03 are told apart by total length, which is 5 plus twice the
            ' registers read: 6 registers give 17 bytes, 7 give 19, 23 give 51, 12 give 29, 38
            ' give 81, 74 give 153, 8 give 21, 4 give 13 and 10 give 25. A new read command must
            ' keep a distinct count or be tagged through CommandName.
            If Data(1) = &H3 Then
                ' N is the whole frame length, header and CRC included.
                N = Data.Length
                If N = 17 Then
                    ' A search reply and a parameter reply are both 17 bytes, so only CommandName
                    ' tells them apart. It is cleared here so the next 17-byte reply is read as a
                    ' search reply.
                    If CommandName = "读参数配置" Then

                        CommandName = ""
                        M.DataType = CommandType.ReadPara
                        ' The 17-byte parameter layout has no I0 register, so M.I0 keeps its
                        ' default of 5 here.
                        M.Addr = Data(3)
                        ' Read as eight bits, the status byte gives VerfyIndex in its top two bits
                        ' and the baud code in its low four.
                        Status = Strings.Right(LocalData.Bin(Data(4), ""), 8)
                        Dim strNum = Strings.Left(Status, 2)
                        If strNum = "00" Then
                            M.VerfyIndex = 0
                        ElseIf strNum = "01" Then
                            M.VerfyIndex = 1
                        ElseIf strNum = "10" Then
                            M.VerfyIndex = 2
                        ElseIf strNum = "11" Then
                            M.VerfyIndex = 3
                        End If

                        ' An unknown baud code leaves BtlIndex at 0, the same result as code 0011.
                        Dim strBtl = Strings.Right(Status, 4)
                        If strBtl = "0011" Then
                            M.BtlIndex = 0
                        ElseIf strBtl = "0100" Then
                            M.BtlIndex = 1
                        ElseIf strBtl = "0101" Then
                            M.BtlIndex = 2
                        ElseIf strBtl = "0110" Then
                            M.BtlIndex = 3
                        ElseIf strBtl = "0111" Then
                            M.BtlIndex = 4
                        End If
                        ' Registers are read high byte first, so bytes 00 0A give Ubb = 10.
                        M.Ubb = Ratio * Data(5) * 256 + Data(6)
                        M.Ibb = Ratio * Data(7) * 256 + Data(8)
                        ' MCData comes from the last register, bytes 13 and 14, after the register
                        ' whose low byte at 12 holds the ZXStr bits.
                        M.MCData = Ratio * Data(13) * 256 + Data(14)
                        ' Only the low hex digit of this byte carries the three direction flags. A
                        ' 0 bit means True, matching how SetPara writes them.
                        Status = Strings.Right("0" + Hex(Data(10)), 1)
                        Status = ZHuanHuan(Strings.Right(Status, 1))
                        If Strings.Mid(Status, 4, 1) = "0" Then
                            M.IAfx = True
                        Else
                            M.IAfx = False
                        End If
                        If Strings.Mid(Status, 3, 1) = "0" Then
                            M.IBfx = True
                        Else
                            M.IBfx = False
                        End If
                        If Strings.Mid(Status, 2, 1) = "0" Then
                            M.ICfx = True
                        Else
                            M.ICfx = False
                        End If
                        ' The byte is expanded to eight characters and the top two are dropped,
                        ' which undoes the "00" that SetPara prefixes.
                        Status = Strings.Right("00" + Hex(Data(12)), 2)
                        Status = ZHuanHuan(Strings.Left(Status, 1)) + ZHuanHuan(Strings.Right(Status, 1))
                        M.ZXStr = ""
                        For i = 0 To 5
                            M.ZXStr += Strings.Mid(Status, 3 + i, 1)
                        Next
                    Else
                        '查找表地址
                        M.DataType = CommandType.SearchData
                        ' The address comes from the high byte of the fourth register.
                        M.Addr = Data(9)
                        ' Hex gives no leading zero, so each byte is padded to two digits. Bytes
                        ' 01 and 37 form "0137".
                        Status = Strings.Right("0" & Hex(Data(3)), 2) & Strings.Right("0" & Hex(Data(4)), 2)
                        Select Case Status
                            ' The first register identifies the model, and any other value is
                            ' stored as "******".
                            Case "0137"
                                M.ModType = "MIVOTIX-DTSD206"
                            Case Else
                                M.ModType = "******"
                        End Select

                        '0000 mean no eletric,0001,L1 or L2 or L3:1,2 mean secondary the radio,default is 3 mean 于照片上显示路数
                        M.U0 = Ratio * Data(5) * 256 + Data(6)
                        ' The current register is in tenths, and assigning the result to the
                        ' Integer field rounds half to even. For example, 55 gives 6 and 25 gives
                        ' 2.
                        M.I0 = (Ratio * Data(7) * 256 + Data(8)) / 10
                        ' Ubb and Ibb sit in the fifth and sixth registers, after the address
                        ' register at bytes 9 and 10.
                        M.Ubb = Ratio * Data(11) * 256 + Data(12)
                        M.Ibb = Ratio * Data(13) * 256 + Data(14)
                        ' The baud and port settings are copied from P_BTL and ComSettings, not
                        ' from the reply.
                        M.Btl = P_BTL
                        M.ModSetting = ComSettings
                    End If

                    ' ValueHsh stays Nothing on both 17-byte paths.
                    Return M
                ElseIf N = 19 Then
                    '设置实表
                    If CommandName = "读参数配置" Then


                        CommandName = ""
                        M.DataType = CommandType.ReadPara
                        ' The 19-byte layout is SetPara's register block read back, starting with
                        ' I0 in tenths at bytes 3 and 4. Every later field sits two bytes further
                        ' on than in the 17-byte layout.
                        M.I0 = (Ratio * Data(3) * 256 + Data(4)) / 10
                        ' The address is the high byte of the second register, where SetPara put
                        ' Mv.Addr.
                        M.Addr = Data(5)
                        Status = Strings.Right(LocalData.Bin(Data(6), ""), 8)
                        Dim strNum = Strings.Left(Status, 2)
                        If strNum = "00" Then
                            M.VerfyIndex = 0
                        ElseIf strNum = "01" Then
                            M.VerfyIndex = 1
                        ElseIf strNum = "10" Then
                            M.VerfyIndex = 2
                        ElseIf strNum = "11" Then
                            M.VerfyIndex = 3
                        End If

                        Dim strBtl = Strings.Right(Status, 4)
                        If strBtl = "0011" Then
                            M.BtlIndex = 0
                        ElseIf strBtl = "0100" Then
                            M.BtlIndex = 1
                        ElseIf strBtl = "0101" Then
                            M.BtlIndex = 2
                        ElseIf strBtl = "0110" Then
                            M.BtlIndex = 3
                        ElseIf strBtl = "0111" Then
                            M.BtlIndex = 4
                        End If

                        ' Ubb, Ibb and MCData come from the third, fourth and seventh registers,
                        ' as SetPara wrote them.
                        M.Ubb = Ratio * Data(7) * 256 + Data(8)
                        M.Ibb = Ratio * Data(9) * 256 + Data(10)
                        M.MCData = Ratio * Data(15) * 256 + Data(16)
                        ' Byte 12 is the low byte of the fifth register, where SetPara wrote the
                        ' flag nibble.
                        Status = Strings.Right("0" + Hex(Data(12)), 1)
                        Status = ZHuanHuan(Strings.Right(Status, 1))
                        If Strings.Mid(Status, 4, 1) = "0" Then
                            M.IAfx = True
                        Else
                            M.IAfx = False
                        End If
                        If Strings.Mid(Status, 3, 1) = "0" Then
                            M.IBfx = True
                        Else
                            M.IBfx = False
                        End If
                        If Strings.Mid(Status, 2, 1) = "0" Then
                            M.ICfx = True
                        Else
                            M.ICfx = False
                        End If
                        ' Byte 14 is the low byte of the sixth register, the byte SetPara built
                        ' from ZXStr.
                        Status = Strings.Right("00" + Hex(Data(14)), 2)
                        Status = ZHuanHuan(Strings.Left(Status, 1)) + ZHuanHuan(Strings.Right(Status, 1))
                        M.ZXStr = ""
                        For i = 0 To 5
                            M.ZXStr += Strings.Mid(Status, 3 + i, 1)
                        Next
                    Else

                    End If
                    ' Without CommandName "读参数配置", a 19-byte reply returns M with DataType still
                    ' 0.
                    Return M
                Else
                    If N = 51 Then
                        '3,4第1,第2象限无功电能，5,6第3,第4象限无功电能，7,8组合总的有功电能，9,10组合1 11,12组合2 13,14组合3 15,16组合4 
                        '17,18,19,20,21,22 正向有功总电能正向有功费率1/2/3/4电能，23,24,25,26,27,28 反向有功总电能反向有功费率1/2/3/4电能
                        '29,30,31,32,33,34正向无功总电能1象限费率1电能,2象限费率1电能，35,36,37,38,39,40 正向无功总电能3象限费率1电能,4象限费率1电能
                        '41,42,43,44,45,46 反向费率1电能总，1象限过率1能费，2象限费率1电能，47,48,49,50,51,52 反向费率1电能总，3象限费率1电能,4象限费率1电能
                        M.DataType = CommandType.ReadDcs
                        ' Every entry of one reply shares this timestamp. Each dictionary value
                        ' has the form "number,unit,time", with an empty unit for power factor.
                        M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                        '采集电压电流计算
                        '电压，分正负
                        U1 = Ratio * U0 * Ubb
                        ' U1 and I1 are the voltage and current scales, and Pgl, their product, is
                        ' the scale for one phase's power.
                        I1 = Ratio * I0 * Ibb
                        Pgl = Ratio * U0 * Ubb * I0 * Ibb
                        '9/13/17 10/14/18     11/15/19  12/16/20 有功功率，无功，视在功率  
                        Qstr = Format(Ratio * (Ratio * Data(3) * 256 + Data(4)) * U1 / 10000, "#0.000")
                        KeyValue = Qstr & ",V," & M.GatherTime
                        Hsh.Add("A相电压", KeyValue)
                        Qstr = Format(Ratio * (Ratio * Data(5) * 256 + Data(6)) * U1 / 10000, "#0.000")
                        KeyValue = Qstr & ",V," & M.GatherTime
                        Hsh.Add("B相电压", KeyValue)
                        Qstr = Format(Ratio * (Ratio * Data(7) * 256 + Data(8)) * U1 / 10000, "#0.000")
                        KeyValue = Qstr & ",V," & M.GatherTime
                        Hsh.Add("C相电压", KeyValue)
                        '电流，分正负
                        Qstr = Format(Ratio * (Ratio * Data(9) * 256 + Data(10)) * I1 / 10000, "#0.000")
                        KeyValue = Qstr & ",A," & M.GatherTime
                        Hsh.Add("A相电流", KeyValue)
                        Qstr = Format(Ratio * (Ratio * Data(11) * 256 + Data(12)) * I1 / 10000, "#0.000")
                        KeyValue = Qstr & ",A," & M.GatherTime
                        Hsh.Add("B相电流", KeyValue)
                        Qstr = Format(Ratio * (Ratio * Data(13) * 256 + Data(14)) * I1 / 10000, "#0.000")
                        KeyValue = Qstr & ",A," & M.GatherTime
                        Hsh.Add("C相电流", KeyValue)
                        ' Total powers use three times Pgl and are shown in k-units. With U0 =
                        ' 220, I0 = 5 and both ratios 1, Pgl is 1100, so a register of 10000 gives
                        ' 3.300 kW. Active power, reactive power and power factor go through BM,
                        ' while the rest are read as plain unsigned values.
                        Qstr = Format(Ratio * BM(Data(15), Data(16)) * 3 * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("总有功功率", KeyValue)
                        Qstr = Format(Ratio * BM(Data(17), Data(18)) * 3 * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("总无功功率", KeyValue)
                        ' Apparent power is read as an unsigned 16-bit value, so 10000 gives 3.300
                        ' kVA with the figures above.
                        Qstr = Format(Ratio * (Ratio * Data(19) * 256 + Data(20)) * 3 * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("总视在功率", KeyValue)
                        ' Power factor is the register divided by 10000, so 9500 gives 0.950.
                        Qstr = Format(Ratio * BM(Data(21), Data(22)) / 10000, "#0.000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("总功率因数", KeyValue)
                        ' Frequency is in hundredths, so 5000 gives 50.000 Hz.
                        Qstr = Format(Ratio * (Ratio * Data(23) * 256 + Data(24)) / 100, "#0.000")
                        KeyValue = Qstr & ",Hz," & M.GatherTime
                        Hsh.Add("频率", KeyValue)
                        ' Phase powers use Pgl without the factor 3, so a register of 10000 gives
                        ' 1.100 kW with the figures above.
                        Qstr = Format(Ratio * BM(Data(25), Data(26)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("A相有功功率", KeyValue)
                        Qstr = Format(Ratio * BM(Data(27), Data(28)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("B相有功功率", KeyValue)
                        Qstr = Format(Ratio * BM(Data(29), Data(30)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("C相有功功率", KeyValue)
                        Qstr = Format(Ratio * BM(Data(31), Data(32)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("A相无功功率", KeyValue)
                        Qstr = Format(Ratio * BM(Data(33), Data(34)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("B相无功功率", KeyValue)
                        Qstr = Format(Ratio * BM(Data(35), Data(36)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("C相无功功率", KeyValue)
                        ' Phase apparent powers are unsigned like the total.
                        Qstr = Format(Ratio * (Ratio * Data(37) * 256 + Data(38)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("A相视在功率", KeyValue)
                        Qstr = Format(Ratio * (Ratio * Data(39) * 256 + Data(40)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("B相视在功率", KeyValue)
                        Qstr = Format(Ratio * (Ratio * Data(41) * 256 + Data(42)) * Pgl / 10000 / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("C相视在功率", KeyValue)
                        ' Phase power factors go through BM like the total, and each is divided by
                        ' 10000.
                        Qstr = Format(Ratio * BM(Data(43), Data(44)) / 10000, "#0.000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("A相功率因数", KeyValue)
                        Qstr = Format(Ratio * BM(Data(45), Data(46)) / 10000, "#0.000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("B相功率因数", KeyValue)
                        Qstr = Format(Ratio * BM(Data(47), Data(48)) / 10000, "#0.000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("C相功率因数", KeyValue)
                        ' Values here are found by key. This branch leaves DNArr as its empty
                        ' default.
                        M.ValueHsh = Hsh
                    ElseIf N = 29 Then
                        '99 正向有功费率1/2/3/4电能，24,25,26,27,28 反向有功总电能反向有功费率1/2/3/4电能
                        '29,30,31,32,33,34正向无功总电能1象限费率1电能,2象限费率1电能，35,36,37,38,39,40 正向无功总电能3象限费率1电能,4象限费率1电能
                        '41,42,43,44,45,46 反向费率1电能总，1象限过率1能费，2象限费率1电能，47,48,49,50,51,52 反向费率1电能总，3象限费率1电能,4象限费率1电能
                        If CommandName = "" Then
                            M.DataType = CommandType.ReadElec
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            ' Pgl is worked out again because this branch does not pass through
                            ' the U1 and I1 step of the 51-byte branch.
                            Pgl = Ratio * U0 * Ubb * I0 * Ibb
                            ' The four bytes form a big-endian unsigned count, so 00 0F 42 40
                            ' gives 1000000. With Pgl = 1100 that is 1000000 × 1100 / 18000000 =
                            ' 61.1111 kWh.
                            RegNum = Ratio * Data(3) * 2 ^ 24 + Ratio * Data(4) * 2 ^ 16 + Ratio * Data(5) * 2 ^ 8 + Ratio * Data(6)
                            Qstr = Format(Ratio * RegNum * Pgl / 18000000, "#0.0000")
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("正向有功总电能", KeyValue)

                            ' Each counter occupies four bytes, so the second starts at byte 7 and
                            ' the sixth ends at byte 26.
                            RegNum = Ratio * Data(7) * 2 ^ 24 + Ratio * Data(8) * 2 ^ 16 + Ratio * Data(9) * 2 ^ 8 + Ratio * Data(10)
                            Qstr = Format(Ratio * RegNum * Pgl / 18000000, "#0.0000")
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("反向有功总电能", KeyValue)


                            RegNum = Ratio * Data(11) * 2 ^ 24 + Ratio * Data(12) * 2 ^ 16 + Ratio * Data(13) * 2 ^ 8 + Ratio * Data(14)
                            ' Reactive counters are divided by 10800000 instead of the 18000000
                            ' used for active counters.
                            Qstr = Format(Ratio * RegNum * Pgl / 10800000, "#0.0000")
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("正向无功总电能", KeyValue)

                            RegNum = Ratio * Data(15) * 2 ^ 24 + Ratio * Data(16) * 2 ^ 16 + Ratio * Data(17) * 2 ^ 8 + Ratio * Data(18)
                            Qstr = Format(Ratio * RegNum * Pgl / 10800000, "#0.0000")
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("反向无功总电能", KeyValue)

                            ' The combined active counter is read unsigned here, whereas the
                            ' 153-byte reply passes its combined groups through BMData4.
                            RegNum = Ratio * Data(19) * 2 ^ 24 + Ratio * Data(20) * 2 ^ 16 + Ratio * Data(21) * 2 ^ 8 + Ratio * Data(22)
                            Qstr = Format(Ratio * RegNum * Pgl / 18000000, "#0.0000")
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("组合有功总电能", KeyValue)

                            RegNum = Ratio * Data(23) * 2 ^ 24 + Ratio * Data(24) * 2 ^ 16 + Ratio * Data(25) * 2 ^ 8 + Ratio * Data(26)
                            Qstr = Format(Ratio * RegNum * Pgl / 10800000, "#0.0000")
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功1总电能", KeyValue) '组合无功1总电能
                            M.ValueHsh = Hsh
                        ElseIf CommandName = "单相有功电能" Then
                            ' The tag is cleared before decoding, so the next 29-byte reply falls
                            ' back to the ReadElec path.
                            CommandName = ""
                            M.DataType = CommandType.ReadSJElecYG
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            ' These per-phase counters go through BMData4 rather than the plain
                            ' unsigned sum and are in hundredths, so 123456 gives 1234.56 kWh.
                            RegNum = BMData4(Ratio * Data(3), Ratio * Data(4), Ratio * Data(5), Ratio * Data(6))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            ' SDNArr gets the same numbers in register order, for callers that
                            ' index by position.
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("A相正向有功电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(7), Ratio * Data(8), Ratio * Data(9), Ratio * Data(10))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("B相正向有功电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(11), Ratio * Data(12), Ratio * Data(13), Ratio * Data(14))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("C相正向有功电能", KeyValue)

                            RegNum = BMData4(Ratio * Data(15), Ratio * Data(16), Ratio * Data(17), Ratio * Data(18))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("A相反向有功电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(19), Ratio * Data(20), Ratio * Data(21), Ratio * Data(22))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("B相反向有功电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(23), Ratio * Data(24), Ratio * Data(25), Ratio * Data(26))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("C相反向有功电能", KeyValue)
                            ' DNArr and ValueHsh hold the same six numbers, one by position and
                            ' one by name.
                            M.DNArr = SDNArr
                            M.ValueHsh = Hsh
                        End If
                    ElseIf N = 81 Then
                        ' This branch ignores U0, I0, Ubb and Ibb and neither reads nor clears
                        ' CommandName.
                        M.DataType = CommandType.ReadDCSSJ
                        M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                        '9/13/17 10/14/18     11/15/19  12/16/20 有功功率，无功，视在功率  
                        RegNum = Ratio * Data(3) * 256 + Ratio * Data(4)
                        ' Voltages in this reply are in tenths and need no U0 scaling, so 2200
                        ' gives 220.00 V.
                        Qstr = Format(Ratio * RegNum / 10, "#0.00")
                        KeyValue = Qstr & ",V," & M.GatherTime
                        Hsh.Add("A相电压", KeyValue)
                        RegNum = Ratio * Data(5) * 256 + Ratio * Data(6)
                        Qstr = Format(Ratio * RegNum / 10, "#0.00")
                        KeyValue = Qstr & ",V," & M.GatherTime
                        Hsh.Add("B相电压", KeyValue)
                        RegNum = Ratio * Data(7) * 256 + Ratio * Data(8)
                        Qstr = Format(Ratio * RegNum / 10, "#0.00")
                        KeyValue = Qstr & ",V," & M.GatherTime
                        Hsh.Add("C相电压", KeyValue)
                        ' Currents are 32-bit, so the three of them take bytes 9 to 20.
                        RegNum = BMData4(Ratio * Data(9), Ratio * Data(10), Ratio * Data(11), Ratio * Data(12))
                        ' Currents and powers in this reply are in thousandths, so 5000 gives
                        ' 5.000 A.
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",A," & M.GatherTime
                        Hsh.Add("A相电流", KeyValue)
                        RegNum = BMData4(Ratio * Data(13), Ratio * Data(14), Ratio * Data(15), Ratio * Data(16))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",A," & M.GatherTime
                        Hsh.Add("B相电流", KeyValue)
                        RegNum = BMData4(Ratio * Data(17), Ratio * Data(18), Ratio * Data(19), Ratio * Data(20))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",A," & M.GatherTime
                        Hsh.Add("C相电流", KeyValue)
                        ' Total active and reactive power are 32-bit thousandths, so 1500 gives
                        ' 1.500 kW.
                        RegNum = BMData4(Ratio * Data(21), Ratio * Data(22), Ratio * Data(23), Ratio * Data(24))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("总有功功率", KeyValue)
                        RegNum = BMData4(Ratio * Data(25), Ratio * Data(26), Ratio * Data(27), Ratio * Data(28))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("总无功功率", KeyValue)
                        ' Apparent powers are plain unsigned 32-bit values, while active and
                        ' reactive powers go through BMData4.
                        RegNum = Ratio * Data(29) * 2 ^ 24 + Ratio * Data(30) * 2 ^ 16 + Ratio * Data(31) * 2 ^ 8 + Ratio * Data(32)
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("总视在功率", KeyValue)
                        ' Power factor is a single 16-bit register at bytes 33 and 34.
                        RegNum = BM(Ratio * Data(33), Ratio * Data(34))
                        ' Power factor keeps four decimals here, against three in the 51-byte
                        ' reply.
                        Qstr = Format(Ratio * RegNum / 10000, "#0.0000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("总功率因数", KeyValue)
                        ' Frequency is in hundredths and shown with two decimals here, so 5000
                        ' gives 50.00 Hz.
                        RegNum = Ratio * Data(35) * 256 + Ratio * Data(36)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",Hz," & M.GatherTime
                        Hsh.Add("频率", KeyValue)
                        ' Phase active powers begin at byte 37, right after frequency.
                        RegNum = BMData4(Ratio * Data(37), Ratio * Data(38), Ratio * Data(39), Ratio * Data(40))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("A相有功功率", KeyValue)
                        RegNum = BMData4(Ratio * Data(41), Ratio * Data(42), Ratio * Data(43), Ratio * Data(44))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("B相有功功率", KeyValue)
                        RegNum = BMData4(Ratio * Data(45), Ratio * Data(46), Ratio * Data(47), Ratio * Data(48))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kW," & M.GatherTime
                        Hsh.Add("C相有功功率", KeyValue)
                        RegNum = BMData4(Ratio * Data(49), Ratio * Data(50), Ratio * Data(51), Ratio * Data(52))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("A相无功功率", KeyValue)
                        RegNum = BMData4(Ratio * Data(53), Ratio * Data(54), Ratio * Data(55), Ratio * Data(56))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("B相无功功率", KeyValue)
                        RegNum = BMData4(Ratio * Data(57), Ratio * Data(58), Ratio * Data(59), Ratio * Data(60))
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kvar," & M.GatherTime
                        Hsh.Add("C相无功功率", KeyValue)
                        ' Phase apparent powers are unsigned 32-bit values, like the total.
                        RegNum = Ratio * Data(61) * 2 ^ 24 + Ratio * Data(62) * 2 ^ 16 + Ratio * Data(63) * 2 ^ 8 + Ratio * Data(64)
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("A相视在功率", KeyValue)
                        RegNum = Ratio * Data(65) * 2 ^ 24 + Ratio * Data(66) * 2 ^ 16 + Ratio * Data(67) * 2 ^ 8 + Ratio * Data(68)
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("B相视在功率", KeyValue)
                        RegNum = Ratio * Data(69) * 2 ^ 24 + Ratio * Data(70) * 2 ^ 16 + Ratio * Data(71) * 2 ^ 8 + Ratio * Data(72)
                        Qstr = Format(Ratio * RegNum / 1000, "#0.000")
                        KeyValue = Qstr & ",kVA," & M.GatherTime
                        Hsh.Add("C相视在功率", KeyValue)
                        ' The three phase power factors end the data at byte 78, just before the
                        ' CRC bytes.
                        RegNum = BM(Ratio * Data(73), Ratio * Data(74))
                        Qstr = Format(Ratio * RegNum / 10000, "#0.0000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("A相功率因数", KeyValue)
                        RegNum = BM(Ratio * Data(75), Ratio * Data(76))
                        Qstr = Format(Ratio * RegNum / 10000, "#0.0000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("B相功率因数", KeyValue)
                        RegNum = BM(Ratio * Data(77), Ratio * Data(78))
                        Qstr = Format(Ratio * RegNum / 10000, "#0.0000")
                        KeyValue = Qstr & ",," & M.GatherTime
                        Hsh.Add("C相功率因数", KeyValue)
                        M.ValueHsh = Hsh
                    ElseIf N = 153 Then
                        '19，20,21,22,23,24 正向有功总电能正向有功费率1/2/3/4电能，25,26,27,28,29,30 反向有功总电能反向有功费率1/2/3/4电能
                        '31,32,33,34,35,36正向无功总电能1象限费率1电能,2象限费率1电能，37,38,39,40 正向无功总电能3象限费率1电能,4象限费率1电能
                        '41,42,43,44,45,46 反向费率1电能总，1象限过率1能费，2象限费率1电能，47,48,49,50,51,52 反向费率1电能总，3象限费率1电能,4象限费率1电能
                        M.DataType = CommandType.ReadElecSJ
                        M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                        ' The blocks follow the register map from &HA0: 组合有功 at bytes 3 to 22,
                        ' forward at 23 to 42, reverse at 43 to 62, 组合无功1 at 63 to 82, 组合无功2 at 83
                        ' to 102, quadrants at 103 to 118, reactive totals at 119 to 126 and
                        ' per-phase counters at 127 to 150.
                        RegNum = BMData4(Ratio * Data(3), Ratio * Data(4), Ratio * Data(5), Ratio * Data(6))
                        ' Each group takes five consecutive four-byte slots: the total, then
                        ' tariffs 1 to 4.
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("组合有功电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(7), Ratio * Data(8), Ratio * Data(9), Ratio * Data(10))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("组合有功费率1电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(11), Ratio * Data(12), Ratio * Data(13), Ratio * Data(14))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("组合有功费率2电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(15), Ratio * Data(16), Ratio * Data(17), Ratio * Data(18))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("组合有功费率3电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(19), Ratio * Data(20), Ratio * Data(21), Ratio * Data(22))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("组合有功费率4电能", KeyValue)
                        ' Forward and reverse counters are plain unsigned, while the 组合 groups and
                        ' per-phase counters go through BMData4.
                        RegNum = Ratio * Data(23) * 2 ^ 24 + Ratio * Data(24) * 2 ^ 16 + Ratio * Data(25) * 2 ^ 8 + Ratio * Data(26)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("正向有功电能", KeyValue)
                        RegNum = Ratio * Data(27) * 2 ^ 24 + Ratio * Data(28) * 2 ^ 16 + Ratio * Data(29) * 2 ^ 8 + Ratio * Data(30)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("正向有功费率1电能", KeyValue)
                        RegNum = Ratio * Data(31) * 2 ^ 24 + Ratio * Data(32) * 2 ^ 16 + Ratio * Data(33) * 2 ^ 8 + Ratio * Data(34)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("正向有功费率2电能", KeyValue)
                        RegNum = Ratio * Data(35) * 2 ^ 24 + Ratio * Data(36) * 2 ^ 16 + Ratio * Data(37) * 2 ^ 8 + Ratio * Data(38)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("正向有功费率3电能", KeyValue)
                        RegNum = Ratio * Data(39) * 2 ^ 24 + Ratio * Data(40) * 2 ^ 16 + Ratio * Data(41) * 2 ^ 8 + Ratio * Data(42)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("正向有功费率4电能", KeyValue)
                        RegNum = Ratio * Data(43) * 2 ^ 24 + Ratio * Data(44) * 2 ^ 16 + Ratio * Data(45) * 2 ^ 8 + Ratio * Data(46)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("反向有功电能", KeyValue)
                        RegNum = Ratio * Data(47) * 2 ^ 24 + Ratio * Data(48) * 2 ^ 16 + Ratio * Data(49) * 2 ^ 8 + Ratio * Data(50)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("反向有功费率1电能", KeyValue)
                        RegNum = Ratio * Data(51) * 2 ^ 24 + Ratio * Data(52) * 2 ^ 16 + Ratio * Data(53) * 2 ^ 8 + Ratio * Data(54)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("反向有功费率2电能", KeyValue)
                        RegNum = Ratio * Data(55) * 2 ^ 24 + Ratio * Data(56) * 2 ^ 16 + Ratio * Data(57) * 2 ^ 8 + Ratio * Data(58)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("反向有功费率3电能", KeyValue)
                        RegNum = Ratio * Data(59) * 2 ^ 24 + Ratio * Data(60) * 2 ^ 16 + Ratio * Data(61) * 2 ^ 8 + Ratio * Data(62)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("反向有功费率4电能", KeyValue)
                        ' 组合无功1 starts at byte 63, register &HBE, and uses the same BMData4
                        ' reading as the 组合有功 group.
                        RegNum = BMData4(Ratio * Data(63), Ratio * Data(64), Ratio * Data(65), Ratio * Data(66))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功1电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(67), Ratio * Data(68), Ratio * Data(69), Ratio * Data(70))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功1费率1电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(71), Ratio * Data(72), Ratio * Data(73), Ratio * Data(74))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功1费率2电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(75), Ratio * Data(76), Ratio * Data(77), Ratio * Data(78))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功1费率3电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(79), Ratio * Data(80), Ratio * Data(81), Ratio * Data(82))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功1费率4电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(83), Ratio * Data(84), Ratio * Data(85), Ratio * Data(86))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功2电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(87), Ratio * Data(88), Ratio * Data(89), Ratio * Data(90))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功2费率1电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(91), Ratio * Data(92), Ratio * Data(93), Ratio * Data(94))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功2费率2电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(95), Ratio * Data(96), Ratio * Data(97), Ratio * Data(98))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功2费率3电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(99), Ratio * Data(100), Ratio * Data(101), Ratio * Data(102))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("组合无功2费率4电能", KeyValue)
                        ' The quadrant counters from &HD2 are read unsigned, as in the 21-byte
                        ' reply.
                        RegNum = Ratio * Data(103) * 2 ^ 24 + Ratio * Data(104) * 2 ^ 16 + Ratio * Data(105) * 2 ^ 8 + Ratio * Data(106)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第1象限无功总电能", KeyValue)
                        RegNum = Ratio * Data(107) * 2 ^ 24 + Ratio * Data(108) * 2 ^ 16 + Ratio * Data(109) * 2 ^ 8 + Ratio * Data(110)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第2象限无功总电能", KeyValue)
                        RegNum = Ratio * Data(111) * 2 ^ 24 + Ratio * Data(112) * 2 ^ 16 + Ratio * Data(113) * 2 ^ 8 + Ratio * Data(114)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第3象限无功总电能", KeyValue)
                        RegNum = Ratio * Data(115) * 2 ^ 24 + Ratio * Data(116) * 2 ^ 16 + Ratio * Data(117) * 2 ^ 8 + Ratio * Data(118)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第4象限无功总电能", KeyValue)
                        ' The reactive totals from &HDA are read unsigned, as in the 13-byte
                        ' reply.
                        RegNum = Ratio * Data(119) * 2 ^ 24 + Ratio * Data(120) * 2 ^ 16 + Ratio * Data(121) * 2 ^ 8 + Ratio * Data(122)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("正向无功总电能", KeyValue)
                        RegNum = Ratio * Data(123) * 2 ^ 24 + Ratio * Data(124) * 2 ^ 16 + Ratio * Data(125) * 2 ^ 8 + Ratio * Data(126)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("反向无功总电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(127), Ratio * Data(128), Ratio * Data(129), Ratio * Data(130))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("A相正向有功电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(131), Ratio * Data(132), Ratio * Data(133), Ratio * Data(134))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("A相反向有功电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(135), Ratio * Data(136), Ratio * Data(137), Ratio * Data(138))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("B相正向有功电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(139), Ratio * Data(140), Ratio * Data(141), Ratio * Data(142))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("B相反向有功电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(143), Ratio * Data(144), Ratio * Data(145), Ratio * Data(146))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("C相正向有功电能", KeyValue)
                        RegNum = BMData4(Ratio * Data(147), Ratio * Data(148), Ratio * Data(149), Ratio * Data(150))
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        KeyValue = Qstr & ",kWh," & M.GatherTime
                        Hsh.Add("C相反向有功电能", KeyValue)
                        ' This branch leaves DNArr as its empty default.
                        M.ValueHsh = Hsh
                    ElseIf N = 21 Then
                        '4象限无功
                        '无功表只看单相无功电能
                        CommandName = ""
                        M.DataType = CommandType.ReadSJElec4XX
                        M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                        ' Quadrant counters are unsigned hundredths, so 00 00 30 39 gives 123.45
                        ' kvarh.
                        RegNum = Ratio * Data(3) * 2 ^ 24 + Ratio * Data(4) * 2 ^ 16 + Ratio * Data(5) * 2 ^ 8 + Ratio * Data(6)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        SDNArr.Add(Qstr)
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第1象限无功总电能", KeyValue)
                        RegNum = Ratio * Data(7) * 2 ^ 24 + Ratio * Data(8) * 2 ^ 16 + Ratio * Data(9) * 2 ^ 8 + Ratio * Data(10)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        SDNArr.Add(Qstr)
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第2象限无功总电能", KeyValue)
                        RegNum = Ratio * Data(11) * 2 ^ 24 + Ratio * Data(12) * 2 ^ 16 + Ratio * Data(13) * 2 ^ 8 + Ratio * Data(14)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        SDNArr.Add(Qstr)
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第3象限无功总电能", KeyValue)
                        RegNum = Ratio * Data(15) * 2 ^ 24 + Ratio * Data(16) * 2 ^ 16 + Ratio * Data(17) * 2 ^ 8 + Ratio * Data(18)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        SDNArr.Add(Qstr)
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("第4象限无功总电能", KeyValue)
                        M.DNArr = SDNArr
                        M.ValueHsh = Hsh
                    ElseIf N = 13 Then
                        ' The tag is cleared here without being read, as in the quadrant branch.
                        CommandName = ""
                        M.DataType = CommandType.ReadSJElecWG
                        M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                        ' The two reactive totals fill bytes 3 to 10, in the same unsigned
                        ' hundredths.
                        RegNum = Ratio * Data(3) * 2 ^ 24 + Ratio * Data(4) * 2 ^ 16 + Ratio * Data(5) * 2 ^ 8 + Ratio * Data(6)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        SDNArr.Add(Qstr)
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("正向无功总电能", KeyValue)
                        RegNum = Ratio * Data(7) * 2 ^ 24 + Ratio * Data(8) * 2 ^ 16 + Ratio * Data(9) * 2 ^ 8 + Ratio * Data(10)
                        Qstr = Format(Ratio * RegNum / 100, "#0.00")
                        SDNArr.Add(Qstr)
                        KeyValue = Qstr & ",kvarh," & M.GatherTime
                        Hsh.Add("反向无功总电能", KeyValue)
                        M.DNArr = SDNArr
                        M.ValueHsh = Hsh
                    ElseIf N = 25 Then
                        '低功能手动选择功率电能
                        Dim Status1 As String = CommandName.Trim
                        ' The two combined groups go through BMData4, while the forward and
                        ' reverse groups are read unsigned.
                        If Status1 = "组合有功电能" Then
                            CommandName = ""
                            M.DataType = CommandType.ReadSJEelcZHYG
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            RegNum = BMData4(Ratio * Data(3), Ratio * Data(4), Ratio * Data(5), Ratio * Data(6))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("组合有功电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(7), Ratio * Data(8), Ratio * Data(9), Ratio * Data(10))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("组合有功费率1电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(11), Ratio * Data(12), Ratio * Data(13), Ratio * Data(14))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("组合有功费率2电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(15), Ratio * Data(16), Ratio * Data(17), Ratio * Data(18))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("组合有功费率3电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(19), Ratio * Data(20), Ratio * Data(21), Ratio * Data(22))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("组合有功费率4电能", KeyValue)
                        ElseIf Status1 = "正向有功电能" Then
                            CommandName = ""
                            ' Forward counters are unsigned hundredths, so 00 01 E2 40 gives
                            ' 1234.56 kWh.
                            M.DataType = CommandType.ReadSJElecZXYG
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            RegNum = Ratio * Data(3) * 2 ^ 24 + Ratio * Data(4) * 2 ^ 16 + Ratio * Data(5) * 2 ^ 8 + Ratio * Data(6)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("正向有功电能", KeyValue)
                            RegNum = Ratio * Data(7) * 2 ^ 24 + Ratio * Data(8) * 2 ^ 16 + Ratio * Data(9) * 2 ^ 8 + Ratio * Data(10)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("正向有功费率1电能", KeyValue)
                            RegNum = Ratio * Data(11) * 2 ^ 24 + Ratio * Data(12) * 2 ^ 16 + Ratio * Data(13) * 2 ^ 8 + Ratio * Data(14)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("正向有功费率2电能", KeyValue)
                            RegNum = Ratio * Data(15) * 2 ^ 24 + Ratio * Data(16) * 2 ^ 16 + Ratio * Data(17) * 2 ^ 8 + Ratio * Data(18)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("正向有功费率3电能", KeyValue)
                            RegNum = Ratio * Data(19) * 2 ^ 24 + Ratio * Data(20) * 2 ^ 16 + Ratio * Data(21) * 2 ^ 8 + Ratio * Data(22)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("正向有功费率4电能", KeyValue)

                        ElseIf Status1 = "反向有功电能" Then
                            CommandName = ""
                            M.DataType = CommandType.ReadSJElecFXYG
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            RegNum = Ratio * Data(3) * 2 ^ 24 + Ratio * Data(4) * 2 ^ 16 + Ratio * Data(5) * 2 ^ 8 + Ratio * Data(6)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("反向有功电能", KeyValue)
                            RegNum = Ratio * Data(7) * 2 ^ 24 + Ratio * Data(8) * 2 ^ 16 + Ratio * Data(9) * 2 ^ 8 + Ratio * Data(10)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("反向有功费率1电能", KeyValue)
                            RegNum = Ratio * Data(11) * 2 ^ 24 + Ratio * Data(12) * 2 ^ 16 + Ratio * Data(13) * 2 ^ 8 + Ratio * Data(14)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("反向有功费率2电能", KeyValue)
                            RegNum = Ratio * Data(15) * 2 ^ 24 + Ratio * Data(16) * 2 ^ 16 + Ratio * Data(17) * 2 ^ 8 + Ratio * Data(18)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("反向有功费率3电能", KeyValue)
                            RegNum = Ratio * Data(19) * 2 ^ 24 + Ratio * Data(20) * 2 ^ 16 + Ratio * Data(21) * 2 ^ 8 + Ratio * Data(22)
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kWh," & M.GatherTime
                            Hsh.Add("反向有功费率4电能", KeyValue)
                        ElseIf Status1 = "组合无功1电能" Then
                            CommandName = ""
                            M.DataType = CommandType.ReadSJElecZHWG1
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            RegNum = BMData4(Ratio * Data(3), Ratio * Data(4), Ratio * Data(5), Ratio * Data(6))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功1电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(7), Ratio * Data(8), Ratio * Data(9), Ratio * Data(10))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功1费率1电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(11), Ratio * Data(12), Ratio * Data(13), Ratio * Data(14))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功1费率2电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(15), Ratio * Data(16), Ratio * Data(17), Ratio * Data(18))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功1费率3电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(19), Ratio * Data(20), Ratio * Data(21), Ratio * Data(22))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功1费率4电能", KeyValue)
                        ElseIf Status1 = "组合无功2电能" Then
                            CommandName = ""
                            M.DataType = CommandType.ReadSJElecZHWG2
                            M.GatherTime = Now().ToString("yyyy-MM-dd HH:mm:ss")
                            RegNum = BMData4(Ratio * Data(3), Ratio * Data(4), Ratio * Data(5), Ratio * Data(6))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功2电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(7), Ratio * Data(8), Ratio * Data(9), Ratio * Data(10))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功2费率1电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(11), Ratio * Data(12), Ratio * Data(13), Ratio * Data(14))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功2费率2电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(15), Ratio * Data(16), Ratio * Data(17), Ratio * Data(18))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功2费率3电能", KeyValue)
                            RegNum = BMData4(Ratio * Data(19), Ratio * Data(20), Ratio * Data(21), Ratio * Data(22))
                            Qstr = Format(Ratio * RegNum / 100, "#0.00")
                            SDNArr.Add(Qstr)
                            KeyValue = Qstr & ",kvarh," & M.GatherTime
                            Hsh.Add("组合无功2费率4电能", KeyValue)
                        End If
                        ' When no tag matched, DataType stays 0, CommandName is left as it was,
                        ' and DNArr and ValueHsh are set to empty collections rather than Nothing.
                        M.DNArr = SDNArr
                        M.ValueHsh = Hsh
                    End If
                    ' A length matched by no branch, 23 for example, returns M with DataType 0 and
                    ' ValueHsh Nothing.
                    Return M
                End If

            ElseIf Data(1) = &H10 Then
                ' A write echo carries the start register in bytes 2 and 3. Only start register 2
                ' (SetPara) is recognised, and any other value returns M with DataType 0.
                Mu = Strings.Right("0" & Hex(Data(2)), 2) & Strings.Right("0" & Hex(Data(3)), 2)
                Select Case Mu
                    Case "0002"
                        M.DataType = CommandType.SetPara
                End Select
                Return M
            ElseIf Data(1) = &H6C And Data(4) = &H10 Then
                ' Bytes 5 and 6 are the start register SetDN wrote. Hex gives upper-case digits,
                ' which the cases below rely on.
                Dim txtOper As String = Strings.Right("0" & Hex(Data(5)), 2) & Strings.Right("0" & Hex(Data(6)), 2)
                ' Each case is a start register SetDN can use: &HA0 to &HC8 in steps of 10 for
                ' Index 0 to 4, then &HD2, &HDA and &HDE for Index 5 to 7.
                Select Case txtOper
                    Case "00A0"
                        M.DataType = CommandType.SetSJEelcZHYG
                    Case "00AA"
                        M.DataType = CommandType.SetSJElecZXYG
                    Case "00B4"
                        M.DataType = CommandType.SetSJElecFXYG
                    Case "00BE"
                        M.DataType = CommandType.SetSJElecZHWG1
                    Case "00C8"
                        M.DataType = CommandType.SetSJElecZHWG2
                    Case "00D2"
                        M.DataType = CommandType.SetSJElec4XX
                    Case "00DA"
                        M.DataType = CommandType.SetSJElecWG
                    Case "00DE"
                        M.DataType = CommandType.SetSJElecYG
                End Select
                ' A start register missing from the cases returns M with DataType 0.
                Return M
            Else
                ' Any other function code returns Nothing.
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

End Class
