''' <summary>
''' Builds request frames for the IXTETOR9033A module in three framings and decodes the replies into
''' ModuleValue objects. The framings are ASCII text, binary frames with a 0x4C 0x57 header and an
''' additive checksum, and Modbus frames with a CRC. U0, I0, Ubb and Ibb are multiplied into every
''' reading.
''' </summary>
Public Class IXTETOR9033A
    ''' <summary>
    ''' Tags that DealData stores in ModuleValue.DataType so a caller can tell which reply a frame
    ''' was decoded as. The numeric values do not follow declaration order (Readaddrasc is 22,
    ''' SearchData2 is 23). No member has the value 0, which is what DataType holds when DealData
    ''' returns a ModuleValue without setting it.
    ''' </summary>
    Public Enum CommandType
        SearchDataasc = 1
        ReadBtlAsc = 2
        SetAddrBtlAsc = 3
        ClearElecAsc = 4
        ReadDataAsc = 5
        ReadPasc = 6
        ReadWasc = 7
        readZasc = 8
        Readaddrasc = 22
        SearchAddrHex = 9
        SetAddrhex = 10
        SetBtlhex = 11
        ReadDatahex = 12
        ReadPhex = 13
        ReadWhex = 14
        ClearElecHex = 15
        SearchData = 16
        ReadData = 17
        ReadElec = 18
        SetPara = 20
        ClearElec = 21
        SearchData2 = 23
    End Enum
    ''' <summary>
    ''' Carries data in both directions: DealData fills it from a reply, and SetAddrBtlAsc,
    ''' SetBtlHex and SetPara read the target address, baud, verify index, ratios and update time
    ''' from it when building a write frame.
    ''' </summary>
    Public Class ModuleValue

        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        ''' <summary>
        ''' These defaults stay until a Modbus parameter reply (21 or 25 bytes) overwrites them.
        ''' DealData scales readings with its own U0, I0, Ubb and Ibb arguments, not with these
        ''' fields.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' Held as text but used two ways: SetAddrBtlAsc matches it against baud strings such as
        ''' "9600", while SetBtlHex and SetPara add 3 to it as a number. DealData stores an index
        ''' 0–4 here, which is the baud code minus 3.
        ''' </summary>
        Public Btlindex As String
        Public VerfyIndex As String
        Public ModType As String
        Public DataType As CommandType
        ''' <summary>
        ''' Stamped from the local clock in "yyyy-MM-dd HH:mm:ss" form when a measurement reply is
        ''' decoded, and repeated as the third field of every ValueHsh entry.
        ''' </summary>
        Public GatherTime As String
        ''' <summary>
        ''' Maps each measurement name to "value,unit,time"; the value is formatted to three
        ''' decimals and the unit is empty for the power factor.
        ''' </summary>
        Public ValueHsh As Generic.Dictionary(Of String, String)
        ''' <summary>
        ''' Every decoding path that fills this list adds energy readings in the same order: forward
        ''' active energy, reverse active energy, then forward minus reverse.
        ''' </summary>
        Public DnArr As New ArrayList
        ''' <summary>
        ''' Kept as text in seconds; SetPara sends it divided by 10 in one byte, and DealData
        ''' rebuilds it as that byte times 10.
        ''' </summary>
        Public UpdateTime As String
    End Class

    ''' <summary>
    ''' All ASCII frames have the form start character, two uppercase hex address digits, command
    ''' letter, carriage return. Right keeps only the last two hex digits, so address 1 gives "$01M"
    ''' plus CR, and 0x1A3 would be sent as "A3".
    ''' </summary>
    Public Function SearchCmdAsc(ByVal Addr As String) As String
        Return "$" & Right("00" & Hex(Addr), 2) & "M" & vbCr
    End Function
    ''' <summary>
    ''' The string DealData recognises the "!" reply to this request by "00" at characters 4–5 and
    ''' "01" at 8–9, with the baud code between them.
    ''' </summary>
    Public Function ReadBTLASC(ByVal Addr As Integer) As String
        Return "$" & Right("00" & Hex(Addr), 2) & "2" & vbCr
    End Function

    ''' <summary>
    ''' Replies to the "#" reads begin with "&gt;", and the string DealData tells them apart only by
    ''' total length (65, 23 or 20 characters), not by the command letter.
    ''' </summary>
    Public Function ReadDataASC(ByVal Addr As Integer) As String
        Return "#" & Right("00" & Hex(Addr), 2) & "A" & vbCr
    End Function
    Public Function ReadPASC(ByVal Addr As Integer) As String
        Return "#" & Right("00" & Hex(Addr), 2) & "P" & vbCr
    End Function
    Public Function ReadElecAsc(ByVal Addr As Integer) As String
        Return "#" & Right("00" & Hex(Addr), 2) & "W" & vbCr
    End Function
    Public Function ReadZFElecAsc(ByVal Addr As Integer) As String
        Return "#" & Right("00" & Hex(Addr), 2) & "Z" & vbCr
    End Function
    ''' <summary>
    ''' Maps the five baud texts to codes 3–7 and builds "%", the current address, the new address
    ''' from MV.Addr, "00", the baud code, "01" and CR. Example: Addr 1, MV.Addr 2 and "9600" give
    ''' "%0102000601" plus CR. Any other Btlindex text leaves mBtl as Nothing, so the baud field is
    ''' sent as "00".
    ''' </summary>
    Public Function SetAddrBtlAsc(ByVal Addr As Integer, ByVal MV As ModuleValue) As String
        Dim mBtl As String
        Select Case MV.Btlindex
            Case "1200"
                mBtl = "3"
            Case "2400"
                mBtl = "4"
            Case "4800"
                mBtl = "5"
            Case "9600"
                mBtl = "6"
            Case "19200"
                mBtl = "7"
        End Select
        Return "%" & Right("00" & Hex(Addr), 2) & Right("00" & Hex(MV.Addr), 2) & "00" & Right("00" & mBtl, 2) & "01" & vbCr
    End Function

    Public Function ClearElecAsc(ByVal Addr As Integer) As String
        Dim strCmd As String, SumCode As Double = 0
        ' The text before the checksum is always 12 characters ("&", two address digits, "+",
        ' eight zeros), and the fixed loop bound depends on that length.
        strCmd = "&" & Right("00" & Hex(Addr), 2) & "+00000000"
        SumCode = 0
        ' The checksum is the sum of the ASCII codes, and only its low two hex digits are kept.
        ' For address 1: 38+48+49+43+8×48 = 562 = 0x232, so "32" is appended and the frame is
        ' "&01+0000000032" plus CR.
        For i = 1 To 12
            SumCode = SumCode + Asc(Mid(strCmd, i, 1))
        Next
        strCmd = strCmd & Right("00" & Hex(SumCode), 2) & vbCr
        Return strCmd
    End Function
    ''' <summary>
    ''' Binary frames are 0x4C 0x57, address, command byte, payload, checksum, 0x0D. The checksum is
    ''' the sum of the address, command and payload bytes mod 256, the same span that DealData adds
    ''' up again (index 2 to UBound-2). Address 1 here gives 1+0x20+0 = 0x21. An address above 255
    ''' cannot be stored in a Byte and raises OverflowException.
    ''' </summary>
    Public Function SearchCMDHex(ByVal Addr As Integer) As Byte()
        Dim Data(6) As Byte
        Dim SumData As Double = 0
        Data(0) = 76
        Data(1) = 87
        Data(2) = Addr
        Data(3) = 32
        Data(4) = 0
        For i = 2 To 4
            SumData += Data(i)
        Next
        SumData = SumData Mod 256
        Data(5) = SumData
        Data(6) = 13
        Return Data
    End Function

    ''' <summary>
    ''' Command 0x21 carries the new address from mv.Addr as its payload; moving address 1 to 5
    ''' gives checksum 1+33+5 = 39 (0x27).
    ''' </summary>
    Public Function SetAddrHex(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(6) As Byte
        Dim SumData As Double = 0
        Data(0) = 76
        Data(1) = 87
        Data(2) = Addr
        Data(3) = 33
        Data(4) = mv.Addr
        For i = 2 To 4
            SumData += Data(i)
        Next
        SumData = SumData Mod 256
        Data(5) = SumData
        Data(6) = 13
        Return Data
    End Function

    ''' <summary>
    ''' Command 0x30 with payload 0x0E; the &amp;H30 case of the byte DealData decodes the reply.
    ''' Address 1 gives checksum 1+48+14 = 63 (0x3F).
    ''' </summary>
    Public Function ReadDataHex(ByVal Addr As Integer) As Byte()
        Dim Data(6) As Byte
        Dim SumData As Double = 0
        Data(0) = 76
        Data(1) = 87
        Data(2) = Addr
        Data(3) = 48
        Data(4) = 14
        For i = 2 To 4
            SumData += Data(i)
        Next
        SumData = SumData Mod 256
        Data(5) = SumData
        Data(6) = 13
        Return Data
    End Function

    Public Function SetBtlHex(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Data(6) As Byte
        Dim SumData As Double = 0
        Data(0) = 76
        Data(1) = 87
        Data(2) = Addr
        Data(3) = 34
        ' The Btlindex text is converted to a number and offset by 3, so index "3" sends baud code
        ' 6; DealData reverses this by subtracting 3. Text that is not numeric makes the
        ' conversion throw.
        Data(4) = mv.Btlindex + 3
        For i = 2 To 4
            SumData += Data(i)
        Next
        SumData = SumData Mod 256
        Data(5) = SumData
        Data(6) = 13
        Return Data
    End Function


    ''' <summary>
    ''' Ten-byte frame: command 0x31 followed by four zero bytes, so the checksum reduces to
    ''' (address + 49) mod 256, for example 0x32 for address 1.
    ''' </summary>
    Public Function ClearElecHex(ByVal Addr As Integer) As Byte()
        Dim Data(9) As Byte
        Dim SumData As Double = 0
        Data(0) = 76
        Data(1) = 87
        Data(2) = Addr
        Data(3) = 49
        Data(4) = 0
        Data(5) = 0
        Data(6) = 0
        Data(7) = 0
        For i = 2 To 7
            SumData += Data(i)
        Next
        SumData = SumData Mod 256
        Data(8) = SumData
        Data(9) = 13
        Return Data
    End Function
    ''' <summary>
    ''' Modbus read (function 3) of 8 registers from register 0. The reply holds 3 header bytes, 16
    ''' data bytes and 2 CRC bytes, which is the 21-byte case in DealData.
    ''' </summary>
    Public Function SearchCmdModBus(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Dim str1 As String
        Data(0) = Addr
        Data(1) = 3
        Data(2) = 0
        Data(3) = 0
        Data(4) = 0
        Data(5) = 8
        ' The CRC from LocalData.CRC is turned into four hex digits, split into high byte B1 and
        ' low byte B2, and appended low byte first. Example: 0x1234 gives "1234", so 0x34 is
        ' appended, then 0x12; 0xAB is padded to "00AB" and appended as 0xAB, 0x00.
        Dim Ret As Long = LocalData.CRC(Data)
        str1 = Right("0000" & Hex(Ret), 4)
        Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
        Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
        ReDim Preserve Data(7)
        Data(6) = B2
        Data(7) = B1
        Return Data
    End Function
    ''' <summary>
    ''' The same read for 10 registers, so its reply is 3+20+2 = 25 bytes, the SearchData2 case in
    ''' DealData.
    ''' </summary>
    Public Function SearchCmdModBus2(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Dim str1 As String
        Data(0) = Addr
        Data(1) = 3
        Data(2) = 0
        Data(3) = 0
        Data(4) = 0
        Data(5) = 10
        Dim Ret As Long = LocalData.CRC(Data)
        str1 = Right("0000" & Hex(Ret), 4)
        Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
        Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
        ReDim Preserve Data(7)
        Data(6) = B2
        Data(7) = B1
        Return Data
    End Function

    ''' <summary>
    ''' Reads 17 registers from register 0x40; the reply is 3+34+2 = 39 bytes, which DealData
    ''' decodes as the measurement block.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Dim str1 As String
        Data(0) = Addr
        Data(1) = 3
        Data(2) = 0
        Data(3) = 64
        Data(4) = 0
        Data(5) = 17
        Dim Ret As Long = LocalData.CRC(Data)
        str1 = Right("0000" & Hex(Ret), 4)
        Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
        Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
        ReDim Preserve Data(7)
        Data(6) = B2
        Data(7) = B1
        Return Data
    End Function

    ''' <summary>
    ''' Modbus function 16 writing 4 registers (8 bytes) from register 4. The bytes follow the
    ''' layout that DealData reads from a parameter reply at indexes 11–18: address, config byte,
    ''' Ubb high and low, Ibb high and low, update time over 10, and a zero. With the CRC the
    ''' finished frame is 17 bytes.
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim Data(14) As Byte
        Dim str1 As String
        Dim strTmp As String = ""
        Dim Value As Double = 0
        Data(0) = Addr
        Data(1) = 16
        Data(2) = 0
        Data(3) = 4
        Data(4) = 0
        Data(5) = 4
        Data(6) = 8
        Data(7) = MV.Addr
        ' The config byte is built as text: the last two characters of LocalData.Bin for
        ' VerfyIndex plus "00" go through LocalData.BCDToHex, then the baud code (Btlindex + 3) is
        ' appended, and the whole text is read as hex.
        strTmp = Right(LocalData.Bin(MV.VerfyIndex, ""), 2) & "00"
        strTmp = LocalData.BCDToHex(strTmp)
        strTmp = strTmp & Trim(Str(MV.Btlindex + 3))
        Data(8) = Val("&H" & strTmp & "&")
        ' Each ratio is split into big-endian bytes, so Ubb 300 gives 1 and 44. A value above
        ' 65535 gives a high byte over 255, and the Byte assignment throws.
        Value = CLng(Val(MV.Ubb))
        Data(9) = Int(Value / 256)
        Data(10) = Value Mod 256
        Value = CLng(Val(MV.Ibb))
        Data(11) = Int(Value / 256)
        Data(12) = Value Mod 256
        ' Sent in tens of seconds with the remainder dropped: "35" becomes 3 and reads back as 30.
        Value = CLng(Val(MV.UpdateTime))
        Data(13) = Int(Value / 10)
        Data(14) = 0
        Dim Ret As Long = LocalData.CRC(Data)
        str1 = Right("0000" & Hex(Ret), 4)
        Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
        Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
        ReDim Preserve Data(16)
        Data(15) = B2
        Data(16) = B1
        Return Data
    End Function


    ''' <summary>
    ''' Reads 4 registers from register 12; the reply is 3+8+2 = 13 bytes, the energy case in
    ''' DealData.
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        Dim Data(5) As Byte
        Dim str1 As String
        Data(0) = Addr
        Data(1) = 3
        Data(2) = 0
        Data(3) = 12
        Data(4) = 0
        Data(5) = 4
        Dim Ret As Long = LocalData.CRC(Data)
        str1 = Right("0000" & Hex(Ret), 4)
        Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
        Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
        ReDim Preserve Data(7)
        Data(6) = B2
        Data(7) = B1
        Return Data
    End Function

    ''' <summary>
    ''' Zeroes energy registers with function 16. For any Index other than 2 it writes 2 registers
    ''' from 12 + Index×2 (Index 0 → 0x0C, Index 1 → 0x0E) in a 13-byte frame. Index 2 writes 8
    ''' registers from 0x0C in a 25-byte frame. DealData recognises the echoes of these three writes
    ''' as "0C02", "0E02" and "0C08".
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim Data() As Byte
        Dim str1 As String
        Dim strTmp As String = ""
        Dim Value As Double = 0
        If Index <> 2 Then
            ReDim Data(10)
            Data(0) = Addr
            Data(1) = 16
            ' The start register is padded with "00" so that Left gives the high-byte text and
            ' Right the low-byte text; 12 + 0×2 gives "00C", which splits into "00" and "0C". The
            ' split holds while the hex text has at most three digits.
            Dim strValue As String = "00" & Hex(12 + Index * 2)
            Data(2) = "&H" & Left(strValue, 2)
            Data(3) = "&H" & Right(strValue, 2)
            Data(4) = 0
            Data(5) = 2
            Data(6) = 4
            Data(7) = 0
            Data(8) = 0
            Data(9) = 0
            Data(10) = 0
            Dim Ret As Long = LocalData.CRC(Data)
            str1 = Right("0000" & Hex(Ret), 4)
            Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
            Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
            ReDim Preserve Data(12)
            Data(11) = B2
            Data(12) = B1
        Else
            ReDim Data(22)
            Data(0) = Addr
            Data(1) = 16
            Data(2) = 0
            Data(3) = 12
            Data(4) = 0
            Data(5) = 8
            Data(6) = 16
            For i As Integer = 0 To 15
                Data(7 + i) = 0
            Next
            Dim Ret As Long = LocalData.CRC(Data)
            str1 = Right("0000" & Hex(Ret), 4)
            Dim B1 As Byte = Val("&H" + str1.Substring(0, 2))
            Dim B2 As Byte = Val("&H" + str1.Substring(2, 2))
            ReDim Preserve Data(24)
            Data(23) = B2
            Data(24) = B1
        End If
        Return Data
    End Function


    ''' <summary>
    ''' Decodes a reply in either binary framing. Frames that start 0x4C 0x57 are checked with the
    ''' additive checksum and dispatched on the command byte. All other frames must pass
    ''' LocalData.JudgeCheck and are dispatched on the Modbus function code and length. Readings are
    ''' scaled with the U0, I0, Ubb and Ibb arguments, and Nothing is returned for a failed check or
    ''' an unknown command.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim MV As New ModuleValue
        Dim Dic As New Generic.Dictionary(Of String, String)
        Dim kb As Double = 1, Value As Double = 0, BB As Double = 0, BB2 As Double = 0, strTmp As String = ""
        Dim kSign As Double
        Dim DnArr As ArrayList
        DnArr = New ArrayList
        kb = 1
        Dim SumData As Double
        Dim idxStart As Integer
        If Data(0) = &H4C And Data(1) = &H57 Then   '读地址
            SumData = 0
            ' Sums every byte between the two header bytes and the last two (checksum and
            ' terminator), then compares the result with the second-to-last byte; the frame
            ' builders use the same rule.
            For i = 2 To UBound(Data) - 2
                SumData = SumData + Data(i)
            Next
            SumData = SumData Mod 256
            ' The outer test has already found the header at index 0, so this loop always stops at
            ' i = 0 and idxStart is 0.
            For i = 0 To Data.Length - 1
                If Data(i) = &H4C And Data(i + 1) = &H57 Then
                    idxStart = i
                    Exit For
                End If
            Next
            If Data(UBound(Data) - 1) = SumData Then
                ' Data(3) echoes the command byte of the request, so the builders' 0x20, 0x21,
                ' 0x22, 0x31 and 0x30 select the case.
                Select Case Data(3)
                    Case &H20   '查找地址
                        MV.DataType = CommandType.SearchAddrHex
                        MV.Addr = Data(2)
                        MV.ModType = "IXTETOR9033A"
                        Return MV
                    Case &H21
                        MV.DataType = CommandType.SetAddrhex
                        Return MV
                    Case &H22
                        MV.DataType = CommandType.SetBtlhex
                        Return MV
                    Case &H31
                        MV.DataType = CommandType.ClearElecHex
                        Return MV
                    Case &H30   '电量数据
                        MV.DataType = CommandType.ReadDatahex
                        MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Each reading is a big-endian 16-bit word divided by 10000 and multiplied
                        ' by the full-scale value and the ratio. Example: bytes 0x27 0x10 = 10000
                        ' give 1.0 × U0 250 × Ubb 1 = 250 V. Voltages and currents alternate per
                        ' phase from offset 5.
                        Value = Format(((kb * Data(idxStart + 5) * 256 + Data(idxStart + 6)) / 10000 * U0 * Ubb), "0.0000")
                        strTmp = Format(Value, "0.000") & "," & "V" & "," & MV.GatherTime
                        Dic.Add("A相电压", strTmp)
                        '电流
                        Value = Format(((kb * Data(idxStart + 7) * 256 + Data(idxStart + 8)) / 10000 * I0 * Ibb), "0.0000")
                        strTmp = Format(Value, "0.000") & "," & "A" & "," & MV.GatherTime
                        Dic.Add("A相电流", strTmp)
                        Value = Format(((kb * Data(idxStart + 9) * 256 + Data(idxStart + 10)) / 10000 * U0 * Ubb), "0.0000")
                        strTmp = Format(Value, "0.000") & "," & "V" & "," & MV.GatherTime
                        Dic.Add("B相电压", strTmp)
                        '电流
                        Value = Format(((kb * Data(idxStart + 11) * 256 + Data(idxStart + 12)) / 10000 * I0 * Ibb), "0.0000")
                        strTmp = Format(Value, "0.000") & "," & "A" & "," & MV.GatherTime
                        Dic.Add("B相电流", strTmp)
                        '电压
                        Value = Format(((kb * Data(idxStart + 13) * 256 + Data(idxStart + 14)) / 10000 * U0 * Ubb), "0.0000")
                        strTmp = Format(Value, "0.000") & "," & "V" & "," & MV.GatherTime
                        Dic.Add("C相电压", strTmp)
                        '电流
                        Value = Format(((kb * Data(idxStart + 15) * 256 + Data(idxStart + 16)) / 10000 * I0 * Ibb), "0.0000")
                        strTmp = Format(Value, "0.000") & "," & "A" & "," & MV.GatherTime
                        Dic.Add("C相电流", strTmp)
                        '有功功率
                        kSign = 1
                        ' Signed quantities use sign and magnitude: a high byte above 127 marks a
                        ' negative value, and its top bit is cleared. The clearing writes into the
                        ' caller's array. Example: 0x80 0x64 gives -100/10000 × 250 × 5 × 3 =
                        ' -37.5 W.
                        If Data(idxStart + 17) > 127 Then
                            kSign = -1
                            Data(idxStart + 17) = Data(idxStart + 17) And &H7F
                        End If
                        Value = Format(kSign * (kb * Data(idxStart + 17) * 256 + Data(idxStart + 18)) / 10000 * U0 * I0 * Ubb * Ibb * 3, "#0.000")
                        strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                        Dic.Add("有功功率", strTmp)
                        '无功功率
                        kSign = 1
                        If Data(idxStart + 19) > 127 Then
                            kSign = -1
                            Data(idxStart + 19) = Data(idxStart + 19) And &H7F
                        End If
                        Value = Format(kSign * (kb * Data(idxStart + 19) * 256 + Data(idxStart + 20)) / 10000 * U0 * I0 * Ubb * Ibb * 3, "#0.000")
                        strTmp = Format(Value, "0.000") & "," & "var" & "," & MV.GatherTime
                        Dic.Add("无功功率", strTmp)
                        '功率因数
                        kSign = 1
                        If Data(idxStart + 21) > 127 Then
                            kSign = -1
                            Data(idxStart + 21) = Data(idxStart + 21) And &H7F
                        End If
                        ' The power factor is the raw ratio, with no full-scale or ratio factor.
                        Value = Format(kSign * (kb * Data(idxStart + 21) * 256 + Data(idxStart + 22)) / 10000, "#0.000")
                        strTmp = Format(Value, "0.000") & "," & "" & "," & MV.GatherTime
                        Dic.Add("功率因数", strTmp)
                        '有功功率A相
                        kSign = 1
                        If Data(idxStart + 23) > 127 Then
                            kSign = -1
                            Data(idxStart + 23) = Data(idxStart + 23) And &H7F
                        End If
                        ' Per-phase powers leave out the factor 3 that the totals above apply.
                        Value = Format(kSign * (kb * Data(idxStart + 23) * 256 + Data(idxStart + 24)) / 10000 * U0 * I0 * Ubb * Ibb, "#0.000")
                        strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                        Dic.Add("A相有功功率", strTmp)
                        '有功功率B相
                        kSign = 1
                        If Data(idxStart + 25) > 127 Then
                            kSign = -1
                            Data(idxStart + 25) = Data(idxStart + 25) And &H7F
                        End If
                        Value = Format(kSign * (kb * Data(idxStart + 25) * 256 + Data(idxStart + 26)) / 10000 * U0 * I0 * Ubb * Ibb, "#0.000")
                        strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                        Dic.Add("B相有功功率", strTmp)
                        '有功功率C相
                        kSign = 1
                        If Data(idxStart + 27) > 127 Then
                            kSign = -1
                            Data(idxStart + 27) = Data(idxStart + 27) And &H7F
                        End If
                        Value = Format(kSign * (kb * Data(idxStart + 27) * 256 + Data(idxStart + 28)) / 10000 * U0 * I0 * Ubb * Ibb, "#0.000")
                        strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                        Dic.Add("C相有功功率", strTmp)
                        '总电量
                        BB = Format((kb * Data(idxStart + 35) * 256 * 256 * 256 + (kb * Data(idxStart + 36) * 256 * 256) + (kb * Data(idxStart + 37) * 256) + Data(idxStart + 38)) / 3000 / 3600 * U0 * I0 * Ubb * Ibb, "#0.00")
                        DnArr.Add(BB)
                        strTmp = Format(BB, "0.000") & "," & "kWh" & "," & MV.GatherTime
                        Dic.Add("正向有功总电能", strTmp)

                        BB2 = Format((kb * Data(idxStart + 39) * 256 * 256 * 256 + (kb * Data(idxStart + 40) * 256 * 256) + (kb * Data(idxStart + 41) * 256) + Data(idxStart + 42)) / 3000 / 3600 * U0 * I0 * Ubb * Ibb, "#0.00")
                        DnArr.Add(BB2)
                        strTmp = Format(BB2, "0.000") & "," & "kWh" & "," & MV.GatherTime
                        Dic.Add("反向有功总电能", strTmp)

                        ' Net energy is computed from the forward and reverse values after they
                        ' have been rounded.
                        Value = Format(BB - BB2, "#0.00")
                        DnArr.Add(Value)
                        strTmp = Format(Value, "0.000") & "," & "kWh" & "," & MV.GatherTime
                        Dic.Add("总电能", strTmp)

                        MV.ValueHsh = Dic
                        MV.DnArr = DnArr
                        Return MV
                    Case Else

                End Select
                ' A frame with a valid checksum but any other command byte ends here with Nothing.
                Return Nothing
            Else
                Return Nothing
            End If
        Else
            If LocalData.JudgeCheck(Data) Then
                ' Function 3 replies are told apart only by total length, which follows from the
                ' number of registers requested.
                If Data(1) = 3 Then
                    Select Case Data.Length
                        Case 21, 25
                            If Data.Length = 21 Then
                                MV.DataType = CommandType.SearchData
                            Else
                                MV.DataType = CommandType.SearchData2
                            End If
                            MV.ModType = "IXTETOR9033A"
                            ' Register 2 holds U0 and register 3 holds I0 in tenths. I0 is stored
                            ' in an Integer field, so the result of the division is rounded (raw
                            ' 50 gives 5).
                            MV.U0 = (kb * Data(7) * 256 + Data(8))
                            MV.I0 = (kb * Data(9) * 256 + Data(10)) / 10
                            MV.Addr = Data(11)
                            ' Data(12) is the config byte. The top two of its eight binary digits
                            ' give the verify index 0–3, and the low four give baud codes 3–7,
                            ' stored as index 0–4. A pattern outside these leaves the field as
                            ' Nothing.
                            Dim strIndex As String = Right(LocalData.Bin(Data(12), ""), 8)
                            Select Case Left(strIndex, 2)
                                Case "00"
                                    MV.VerfyIndex = 0
                                Case "01"
                                    MV.VerfyIndex = 1
                                Case "10"
                                    MV.VerfyIndex = 2
                                Case "11"
                                    MV.VerfyIndex = 3
                            End Select
                            Select Case Right(strIndex, 4)
                                Case "0011"
                                    MV.Btlindex = 0
                                Case "0100"
                                    MV.Btlindex = 1
                                Case "0101"
                                    MV.Btlindex = 2
                                Case "0110"
                                    MV.Btlindex = 3
                                Case "0111"
                                    MV.Btlindex = 4
                            End Select
                            MV.Ubb = (kb * Data(13) * 256 + Data(14))
                            MV.Ibb = (kb * Data(15) * 256 + Data(16))
                            ' Reverses SetPara's division by 10, so byte 3 becomes "30".
                            MV.UpdateTime = Data(17) * 10
                            Return MV
                        ' The registers from 0x40 hold, in order: three voltages, three currents,
                        ' active, reactive and apparent power, the power factor, and from index 31
                        ' the per-phase active powers. Unlike the binary path, voltages and
                        ' currents are grouped rather than interleaved.
                        Case 39 '电量
                            MV.DataType = CommandType.ReadData
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            BB = Format(((kb * Data(3) * 256 + Data(4)) / 10000 * U0 * Ubb), "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "V" & "," & MV.GatherTime
                            Dic.Add("A相电压", strTmp)

                            BB = Format(((kb * Data(5) * 256 + Data(6)) / 10000 * U0 * Ubb), "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "V" & "," & MV.GatherTime
                            Dic.Add("B相电压", strTmp)

                            BB = Format(((kb * Data(7) * 256 + Data(8)) / 10000 * U0 * Ubb), "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "V" & "," & MV.GatherTime
                            Dic.Add("C相电压", strTmp)

                            BB = Format(((kb * Data(9) * 256 + Data(10)) / 10000 * I0 * Ibb), "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "A" & "," & MV.GatherTime
                            Dic.Add("A相电流", strTmp)

                            BB = Format(((kb * Data(11) * 256 + Data(12)) / 10000 * I0 * Ibb), "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "A" & "," & MV.GatherTime
                            Dic.Add("B相电流", strTmp)

                            BB = Format(((kb * Data(13) * 256 + Data(14)) / 10000 * I0 * Ibb), "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "A" & "," & MV.GatherTime
                            Dic.Add("C相电流", strTmp)

                            '有功
                            BB = Format(LocalData.BM((kb * Data(15)), Data(16)) / 10000 * 3 * U0 * Ubb * I0 * Ibb, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "W" & "," & MV.GatherTime
                            Dic.Add("有功功率", strTmp)

                            BB = Format(LocalData.BM((kb * Data(17)), Data(18)) / 10000 * 3 * U0 * Ubb * I0 * Ibb, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "var" & "," & MV.GatherTime
                            Dic.Add("无功功率", strTmp)

                            '视在功率
                            BB = Format(((kb * Data(19) * 256 + Data(20)) / 10000) * 3 * U0 * Ubb * I0 * Ibb, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "VA" & "," & MV.GatherTime
                            Dic.Add("视在功率", strTmp)

                            '功率因数
                            BB = Format(LocalData.BM((kb * Data(21)), Data(22)) / 10000, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "" & "," & MV.GatherTime
                            Dic.Add("功率因数", strTmp)
                            '有功功率A相
                            BB = Format(LocalData.BM((kb * Data(31)), Data(32)) / 10000 * U0 * Ubb * I0 * Ibb, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "W" & "," & MV.GatherTime
                            Dic.Add("A相有功功率", strTmp)

                            '有功功率B相
                            BB = Format(LocalData.BM((kb * Data(33)), Data(34)) / 10000 * U0 * Ubb * I0 * Ibb, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "W" & "," & MV.GatherTime
                            Dic.Add("B相有功功率", strTmp)

                            '有功功率C相
                            BB = Format(LocalData.BM((kb * Data(35)), Data(36)) / 10000 * U0 * Ubb * I0 * Ibb, "0.0000")
                            strTmp = Format(BB, "0.000") & "," & "W" & "," & MV.GatherTime
                            Dic.Add("C相有功功率", strTmp)
                            ' This path fills no energy values, so DnArr stays the empty list that
                            ' ModuleValue starts with.
                            MV.ValueHsh = Dic
                            Return MV
                        ' This is the 13-byte reply of the four-register read at register 12: a
                        ' forward 32-bit count, then a reverse one. Dividing by 3 × 1000 × 3600
                        ' uses the same 10,800,000 as the binary path. The result is tagged
                        ' ReadDatahex, the same tag the binary 0x30 reply gets.
                        Case 13
                            MV.DataType = CommandType.ReadDatahex
                            MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            BB2 = Format((kb * Data(3) * 256 * 256 * 256 + (kb * Data(4) * 256 * 256) + (kb * Data(5) * 256) + Data(6)) * U0 * I0 * Ubb * Ibb / (3 * 1000 * 3600), "#0.00")
                            DnArr.Add(BB2)
                            strTmp = Format(BB2, "0.000") & "," & "kWh" & "," & MV.GatherTime
                            Dic.Add("正向有功总电能", strTmp)

                            BB = Format((kb * Data(7) * 256 * 256 * 256 + (kb * Data(8) * 256 * 256) + (kb * Data(9) * 256) + Data(10)) * U0 * I0 * Ubb * Ibb / (3 * 1000 * 3600), "#0.00")
                            DnArr.Add(BB)
                            strTmp = Format(BB, "0.000") & "," & "kWh" & "," & MV.GatherTime
                            Dic.Add("反向有功总电能", strTmp)

                            ' Net is forward minus reverse, so DnArr keeps the order forward,
                            ' reverse, net, as on the other paths.
                            BB2 = Format(BB2 - BB, "#0.00")
                            DnArr.Add(BB2)
                            strTmp = Format(BB2, "0.000") & "," & "kWh" & "," & MV.GatherTime
                            Dic.Add("总电能", strTmp)

                            MV.ValueHsh = Dic
                            MV.DnArr = DnArr
                            Return MV
                        ' Any other length returns a ModuleValue with DataType left at 0 and no
                        ' readings.
                        Case Else
                            Return MV
                    End Select
                ElseIf Data(1) = 16 Then
                    ' A function 16 reply echoes the start register and the register count. The
                    ' key joins their low bytes, so ClearElec Index 0, 1 and 2 give "0C02", "0E02"
                    ' and "0C08". Other writes, such as SetPara's "0404", still return a
                    ' ModuleValue, with DataType 0.
                    Dim strValue As String = Right("0" & Hex(Data(3)), 2) & Right("0" & Hex(Data(5)), 2)
                    Select Case strValue
                        Case "0C02"
                            MV.DataType = CommandType.ClearElec
                            MV.ModBtl = "0C02"
                        Case "0E02"
                            MV.DataType = CommandType.ClearElec
                            MV.ModBtl = "0E02"
                        Case "0C08"
                            MV.DataType = CommandType.ClearElec
                            MV.ModBtl = "0C08"
                    End Select

                    Return MV
                End If
            Else
                Return Nothing
            End If
        End If
        ' Reached by Modbus frames that pass the check but carry a function code other than 3 or
        ' 16.
        Return Nothing
    End Function

    ''' <summary>
    ''' Decodes ASCII replies. Text that starts with "!" is an acknowledgement or an identification.
    ''' Text that starts with "&gt;" carries readings as decimal or hex fields, which are multiplied
    ''' directly by the U0, I0, Ubb and Ibb arguments without the /10000 word scaling. Text with any
    ''' other start returns Nothing.
    ''' </summary>
    Public Function DealData(ByVal Data As String, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim MV As New ModuleValue
        Dim Dic As New Generic.Dictionary(Of String, String)
        Dim kb As Double = 1, Value As Double = 0, strTmp As String = ""
        Dim DnArr As ArrayList
        DnArr = New ArrayList
        kb = 1
        If Left(Data, 1) = "!" Then
            ' An identification reply carries "9033" at characters 4–7 and no "?". The text alone
            ' does not separate the two tags, so LocalData.CommandName chooses between them and
            ' must be set before the call. Example: "!019033..." gives address 1 and module type
            ' "IXTETOR9033A".
            If (Mid(Data, 4, 4) = "9033") And InStr(Data, "?") = 0 Then   '读地址
                If LocalData.CommandName = "读地址" Then
                    MV.DataType = CommandType.Readaddrasc
                Else
                    MV.DataType = CommandType.SearchDataasc
                End If
                MV.Addr = Val("&h" & Mid(Data, 2, 2))
                MV.ModType = "IXTETOR" & Mid(Data, 4, 4) & "A"
                Return MV
            ElseIf Mid(Data, 4, 2) = "00" And Mid(Data, 8, 2) = "01" Then
                MV.DataType = CommandType.ReadBtlAsc
                ' Characters 6–7 hold the baud code; "!01000601" gives 6 - 3 = 3.
                MV.Btlindex = Val(Mid(Data, 6, 2)) - 3
                Return MV
            ElseIf Left(Data, 1) = "!" Then
                If LocalData.CommandName.Trim = "设置地址波特率" Then
                    MV.DataType = CommandType.SetAddrBtlAsc
                    Return MV
                ElseIf LocalData.CommandName.Trim = "电量清零" Then
                    MV.DataType = CommandType.ClearElecAsc
                    Return MV
                End If
            End If
        ElseIf Left(Data, 1) = ">" Then
            ' idxStart is always 1 because the text starts with ">", so the fields start at
            ' character 2.
            Dim idxStart As Integer = InStr(1, Data, ">")
            ' 65 characters hold nine 7-character fields at characters 2–64, which Val reads as
            ' signed decimals. Example: "+1.0000" for the A-phase voltage gives 1 × Ubb 1 × U0 250
            ' = 250 V. Total powers carry the factor 3, as on the binary paths.
            If Data.Length = 65 Then
                MV.DataType = CommandType.ReadDataAsc
                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Value = Format(kb * (Val(Mid(Data, 1 + idxStart, 7))) * Ubb * U0, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "V" & "," & MV.GatherTime
                Dic.Add("A相电压", strTmp)

                Value = Format(kb * (Val(Mid(Data, 8 + idxStart, 7))) * Ibb * I0, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "A" & "," & MV.GatherTime
                Dic.Add("A相电流", strTmp)

                Value = Format(kb * Val(Mid(Data, 15 + idxStart, 7)) * Ubb * U0, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "V" & "," & MV.GatherTime
                Dic.Add("B相电压", strTmp)

                Value = Format(kb * Val(Mid(Data, 22 + idxStart, 7)) * Ibb * I0, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "A" & "," & MV.GatherTime
                Dic.Add("B相电流", strTmp)

                Value = Format(kb * Val(Mid(Data, 29 + idxStart, 7)) * Ubb * U0, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "V" & "," & MV.GatherTime
                Dic.Add("C相电压", strTmp)

                Value = Format(kb * Val(Mid(Data, 36 + idxStart, 7)) * Ibb * I0, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "A" & "," & MV.GatherTime
                Dic.Add("C相电流", strTmp)

                Value = Format(kb * Val(Mid(Data, 43 + idxStart, 7)) * Ubb * U0 * I0 * Ibb * 3, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                Dic.Add("有功功率", strTmp)

                Value = Format(kb * Val(Mid(Data, 50 + idxStart, 7)) * Ubb * U0 * I0 * Ibb * 3, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "var" & "," & MV.GatherTime
                Dic.Add("无功功率", strTmp)

                Value = Format(kb * Val(Mid(Data, 57 + idxStart, 7)), "#0.00")
                strTmp = Format(Value, "0.000") & "," & "" & "," & MV.GatherTime
                Dic.Add("功率因数", strTmp)
                MV.ValueHsh = Dic
                Return MV
            ElseIf Data.Length = 23 Then
                MV.DataType = CommandType.ReadPasc
                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Value = Format(kb * (Val(Mid(Data, 1 + idxStart, 7))) * Ubb * U0 * I0 * Ibb, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                Dic.Add("A相有功功率", strTmp)

                Value = Format(kb * (Val(Mid(Data, 8 + idxStart, 7))) * Ubb * U0 * I0 * Ibb, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                Dic.Add("B相有功功率", strTmp)

                Value = Format(kb * (Val(Mid(Data, 15 + idxStart, 7))) * Ubb * U0 * I0 * Ibb, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "W" & "," & MV.GatherTime
                Dic.Add("C相有功功率", strTmp)

                MV.ValueHsh = Dic
                Return MV
            ElseIf Data.Length = 20 Then
                MV.DataType = CommandType.ReadWasc
                MV.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim Value1 As Double = "&H" & Mid(Data, 1 + idxStart, 8)
                Dim Value2 As Double = "&H" & Mid(Data, 9 + idxStart, 8)
                ' Uses the same 10,800,000 divisor as the binary paths.
                Value = Format(kb * Value1 * Ubb * U0 * I0 * Ibb / 3 / 1000 / 3600, "#0.00")   '有功电量
                strTmp = Format(Value, "0.000") & "," & "kWh" & "," & MV.GatherTime
                Dic.Add("正向有功总电能", strTmp)
                DnArr.Add(Value)
                Value = Format(kb * Value2 * Ubb * U0 * I0 * Ibb / 3 / 1000 / 3600, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "kWh" & "," & MV.GatherTime
                Dic.Add("反向有功总电能", strTmp)
                DnArr.Add(Value)

                ' The net is computed from the raw counters before rounding, whereas the byte
                ' paths subtract rounded values.
                Value = Format((Value1 - Value2) * Ubb * U0 * I0 * Ibb / 3 / 1000 / 3600, "#0.00")
                strTmp = Format(Value, "0.000") & "," & "kWh" & "," & MV.GatherTime
                Dic.Add("总电能", strTmp)
                DnArr.Add(Value)
                MV.ValueHsh = Dic
                MV.DnArr = DnArr
                Return MV
            End If
        End If
        ' Reached by unknown "!" replies and by ">" replies of any other length.
        Return Nothing
    End Function


End Class
