''' <summary>
''' Builds Modbus RTU request frames for one slave device and decodes its replies into ModuleValue.
''' Most builders fill a byte array with slave address, function code, start register and register
''' count, add big-endian values from a ModuleValue for writes, then append the LocalData.CRC result
''' low byte first; the switch builders hand that step to AddCrc. DealData checks a reply with
''' JudgeCheck and picks a decoding from the function code. For function 3 it also uses the frame
''' length and the shared CommandName, which several branches clear after use, so each read's name
''' must be set before its reply is decoded. Read and write builders for the same register block
''' mirror each other's byte layout, and CommandType labels which decoding produced a result.
''' </summary>
Public Class Modbus60
    ''' <summary>
    ''' Builds a function 3 read of &amp;H6F (111) holding registers starting at register 0. The
    ''' reply is 3 header bytes, 222 data bytes and 2 CRC bytes, 227 in all, which is the length
    ''' DealData's Case 227 decodes as SearchData.
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' VB array bounds are upper indexes, so (6 - 1) gives six bytes, indexes 0 to 5; the "n -
        ' 1" style lets each number read as a 1-based byte position. The bytes are slave address,
        ' function, start register high and low, and register count high and low.
        Dim TempByte(6 - 1) As Byte
        ' CByte throws OverflowException for an Addr outside 0 to 255, so the caller must pass a
        ' single-byte slave address.
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H0
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H6F
        ' The CRC is computed over the six header bytes before the array is enlarged, so the two
        ' CRC slots are not part of their own checksum.
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        ' Hex gives no leading zeros, so padding to four digits keeps the byte split fixed: a CRC
        ' of &H5 becomes "0005", and one of &H1A2B becomes "1A2B" with high byte &H1A and low byte
        ' &H2B. Right also keeps only the low four digits if the value is wider.
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ' ReDim Preserve grows the array to eight bytes while keeping the header already written.
        ReDim Preserve TempByte(8 - 1)
        ' The low byte goes first and the high byte last, the order Modbus RTU uses for its CRC,
        ' so the &H1A2B example ends the frame with &H2B then &H1A.
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function

    ''' <summary>
    ''' Writes 60 registers (&amp;H3C) from register 2 with function &amp;H10; the byte count
    ''' &amp;H78 is 120, two per register. The frame is 7 header bytes plus 120 data bytes, 127, and
    ''' 129 with the CRC. DealData recognises the echoed start register "0002" as SetOutI, and Case
    ''' 227 reads the same registers back from Data(7) onward.
    ''' </summary>
    Public Function SetOutI(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(127 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H2
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H3C
        TempByte(7 - 1) = &H78
        ' Each OutI string goes through Val, so an empty or non-numeric entry sends 0. The value
        ' is split big-endian: "300" gives 300 \ 256 = 1 and 300 Mod 256 = 44, bytes &H01 &H2C.
        ' Entry i lands at indexes 7 + 2i and 8 + 2i, so i = 59 fills 125 and 126, the last slots
        ' of the 127-byte array. A value above 65535 makes the high byte overflow a Byte and
        ' throws.
        For i As Integer = 0 To 60 - 1
            TempByte(7 + 2 * i) = Val(Mv.OutI(i)) \ &H100
            TempByte(8 + 2 * i) = Val(Mv.OutI(i)) Mod &H100
        Next
        ' The CRC covers the full 127-byte body, header and all 120 payload bytes.
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ' Grows to 129 bytes so indexes 127 and 128 can hold the CRC low and high bytes.
        ReDim Preserve TempByte(129 - 1)
        TempByte(128 - 1) = Temp
        TempByte(129 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 14 registers (&amp;HE) from &amp;H0640. The reply is 3 + 28 + 2 = 33 bytes, handled by
    ''' DealData's Case 33, which splits the 28 data bytes into seven four-byte values.
    ''' </summary>
    Public Function ReadXLData_In(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H6
        TempByte(4 - 1) = &H40
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &HE
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads &amp;H79 (121) registers from &amp;H064E. The reply is 3 + 242 + 2 = 247 bytes, which
    ''' DealData's Case 247 decodes as 120 two-byte values, so the decoder uses the first 120
    ''' registers of the block.
    ''' </summary>
    Public Function ReadXLData_Out(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H6
        TempByte(4 - 1) = &H4E
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H79
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 60 registers (&amp;H3C) from &amp;H006F, the register where SetOutBB starts writing.
    ''' The reply is 125 bytes; DealData's Case 125 shares that length with other 60-register reads,
    ''' so CommandName must name this read before the reply is decoded.
    ''' </summary>
    Public Function ReadOutBB(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H6F
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H3C
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 31 registers (&amp;H1F) from &amp;H0727, the block SetIZero writes. The 67-byte reply
    ''' (3 + 62 + 2) is handled by Case 67.
    ''' </summary>
    Public Function ReadZero(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H7
        TempByte(4 - 1) = &H27
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1F
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 10 registers (&amp;HA) from &amp;H00D2, the block SetOutU writes. The 25-byte reply is
    ''' handled by Case 25, which unpacks each of the 20 data bytes into three OutU entries.
    ''' </summary>
    Public Function ReadOutU(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &HD2
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &HA
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 2 registers from register 0, the pair SetInU0 writes. The 9-byte reply falls in Case
    ''' 9, which also serves ReadInUbb, so only CommandName picks the decoding.
    ''' </summary>
    Public Function ReadInU0(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H0
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H2
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads the 2 registers from &amp;H006D that SetInUbb writes; its 9-byte reply is told apart
    ''' from ReadInU0's only by CommandName.
    ''' </summary>
    Public Function ReadInUbb(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H6D
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H2
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads the single register &amp;H0063 that SetMC writes. A one-register reply is 7 bytes, the
    ''' Case 7 length shared with ReadCBB, ReadSwitchState(Addr) and ReadState_ZT.
    ''' </summary>
    Public Function ReadMC(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H63
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 3 registers from &amp;H0056, six bytes that Case 11 renders as two-hex-digit year,
    ''' month, day, hour, minute and second strings.
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H56
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H3
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads the single register &amp;H00C3 that SetCBB writes; Case 7 unpacks the low four bits of
    ''' its low byte into IsCbb when CommandName selects that branch.
    ''' </summary>
    Public Function ReadCBB(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &HC3
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Writes one register at &amp;H00C3 with byte count 2. Index 7 stays 0 from the array's
    ''' initial value and is the register's high byte; index 8 carries the four IsCbb flags.
    ''' </summary>
    Public Function SetCBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(9 - 1) As Byte
        Dim CRC1 As String = ""
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &HC3
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1
        TempByte(7 - 1) = &H2
        ' Each flag is prepended, so IsCbb(0) ends as the rightmost character: flags True, False,
        ' True, False build "1", "01", "101", "0101". Case 7 in DealData reads the bits back in
        ' the same order, character 4 for IsCbb(0).
        For i As Integer = 0 To 3
            If Mv.IsCbb(i) = True Then
                CRC1 = "1" & CRC1
            Else
                CRC1 = "0" & CRC1
            End If
        Next
        ' The string "&H" plus BCDToHex's result is converted to a Byte by VB's implicit string
        ' conversion, which honours the &H prefix; the result must fit in one byte or the
        ' conversion throws.
        TempByte(9 - 1) = "&H" & BCDToHex(CRC1)
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ' Grows the 9-byte body to 11 so the CRC lands at indexes 9 and 10.
        ReDim Preserve TempByte(11 - 1)
        TempByte(10 - 1) = Temp
        TempByte(11 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Writes 3 registers from &amp;H0056, six data bytes with byte count 6. Each ModuleValue time
    ''' field is a string read as hexadecimal, so "45" is sent as the byte &amp;H45; Case 11 and
    ''' Case 227 in DealData turn such a byte back into "45" with Hex, so the round trip keeps the
    ''' digits.
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(13 - 1) As Byte
        Dim CRC1 As String = ""
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H56
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H3
        TempByte(7 - 1) = &H6
        ' Each field must be at most two hex digits: a longer string makes the value exceed 255
        ' and the Byte conversion throws.
        TempByte(8 - 1) = "&H" & Mv.Year
        TempByte(9 - 1) = "&H" & Mv.Month
        TempByte(10 - 1) = "&H" & Mv.Day
        TempByte(11 - 1) = "&H" & Mv.Hour
        TempByte(12 - 1) = "&H" & Mv.Minute
        TempByte(13 - 1) = "&H" & Mv.Second
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(15 - 1)
        TempByte(14 - 1) = Temp
        TempByte(15 - 1) = ChangeVal
        Return TempByte
    End Function
    
    ''' <summary>
    ''' Writes 84 registers (&amp;H54) from &amp;H006F with byte count &amp;HA8, 168. The body is 7
    ''' + 168 = 175 bytes and 177 with the CRC. The loop places OutIbb(i) big-endian at indexes 7 +
    ''' 2i and 8 + 2i, so i = 83 fills the last two body slots, 173 and 174.
    ''' </summary>
    Public Function SetOutBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(175 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H6F
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H54
        TempByte(7 - 1) = &HA8
        For i As Integer = 0 To 84 - 1
            TempByte(7 + 2 * i) = Val(Mv.OutIbb(i)) \ &H100
            TempByte(8 + 2 * i) = Val(Mv.OutIbb(i)) Mod &H100
        Next
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(177 - 1)
        TempByte(176 - 1) = Temp
        TempByte(177 - 1) = ChangeVal
        Return TempByte
    End Function

    ''' <summary>
    ''' Writes 2 registers from register 0: U0 then I0, each as a big-endian 16-bit value. With the
    ''' ModuleValue defaults, U0 = 250 gives &amp;H00 &amp;HFA and I0 = 5 gives &amp;H00 &amp;H05.
    ''' Case 9 in DealData divides these registers by 10 when reading them back for ReadInU0.
    ''' </summary>
    Public Function SetInU0(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(11 - 1) As Byte
        Dim CRC1 As String = ""
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H0
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H2
        TempByte(7 - 1) = &H4
        ' Val takes a string, so the Integer field is converted to text and parsed back; a value
        ' above 65535 overflows the high byte and throws.
        TempByte(8 - 1) = Val(Mv.U0) \ &H100
        TempByte(9 - 1) = Val(Mv.U0) Mod &H100
        TempByte(10 - 1) = Val(Mv.I0) \ &H100
        TempByte(11 - 1) = Val(Mv.I0) Mod &H100
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(13 - 1)
        TempByte(12 - 1) = Temp
        TempByte(13 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Same layout as SetInU0 at register &amp;H006D, carrying Ubb then Ibb; the defaults of 1 send
    ''' &amp;H00 &amp;H01 &amp;H00 &amp;H01. Case 29 and Case 227 read the pair back from the same
    ''' registers without scaling.
    ''' </summary>
    Public Function SetInUbb(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(11 - 1) As Byte
        Dim CRC1 As String = ""
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H6D
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H2
        TempByte(7 - 1) = &H4
        TempByte(8 - 1) = Val(Mv.Ubb) \ &H100
        TempByte(9 - 1) = Val(Mv.Ubb) Mod &H100
        TempByte(10 - 1) = Val(Mv.Ibb) \ &H100
        TempByte(11 - 1) = Val(Mv.Ibb) Mod &H100
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(13 - 1)
        TempByte(12 - 1) = Temp
        TempByte(13 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Writes MCtypeIndex as one big-endian register at &amp;H0063; Case 7 reads it back as Data(3)
    ''' * 256 + Data(4).
    ''' </summary>
    Public Function SetMC(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim TempByte(9 - 1) As Byte
        Dim CRC1 As String = ""
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H63
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1
        TempByte(7 - 1) = &H2
        TempByte(8 - 1) = Val(Mv.MCtypeIndex) \ &H100
        TempByte(9 - 1) = Val(Mv.MCtypeIndex) Mod &H100
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(11 - 1)
        TempByte(10 - 1) = Temp
        TempByte(11 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Writes 10 registers (&amp;HA) from &amp;H00D2 with byte count &amp;H14, 20 data bytes at
    ''' indexes 7 to 26. Each data byte packs three OutU entries two bits apiece, so the 20 bytes
    ''' carry OutU(0) to OutU(59). Any exception is swallowed and the function then returns Nothing,
    ''' so callers must check for Nothing before sending.
    ''' </summary>
    Public Function SetOutU(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte() '设置20路出线电压电流量程
        Try
            Dim TempByte(27 - 1) As Byte
            Dim CRC1 As String = ""
            TempByte(1 - 1) = CByte(Addr)
            TempByte(2 - 1) = &H10
            TempByte(3 - 1) = &H0
            TempByte(4 - 1) = &HD2
            TempByte(5 - 1) = &H0
            TempByte(6 - 1) = &HA
            TempByte(7 - 1) = &H14
            Dim i As Integer
            For i = 0 To 20 - 1
                CRC1 = "00"
                ' For byte i, j runs from 3i + 2 down to 3i, appending the last two characters of
                ' each converted entry after the "00" seed. The result is eight characters with
                ' OutU(3i) last, in the lowest two bits; Case 25 in DealData reads characters 7-8
                ' into OutU(3k), 5-6 into 3k + 1 and 3-4 into 3k + 2, the mirror of this order.
                For j As Integer = 2 + 3 * i To 0 + 3 * i Step -1
                    CRC1 &= Right(ZHuanHuan(Mv.OutU(j)), 2)
                Next
                ' The eight characters are converted as two four-character halves, high nibble
                ' then low, and the "&H" string becomes the Byte through VB's implicit conversion.
                TempByte(7 + i) = "&H" & BCDToHex(Left(CRC1, 4)) & BCDToHex(Right(CRC1, 4))
            Next
            Dim CRC As Long = LocalData.CRC(TempByte)
            Dim H As String, L As String
            Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
            Dim ChangeVal As Byte, Temp As Byte
            ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
            Temp = Val("&H" & CRCHex.Substring(2, 2))
            ReDim Preserve TempByte(29 - 1)
            TempByte(28 - 1) = Temp
            TempByte(29 - 1) = ChangeVal
            Return TempByte
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Writes 31 registers (&amp;H1F) from &amp;H0727 with byte count &amp;H3E, 62. IZero(i) goes
    ''' big-endian to indexes 7 + 2i and 8 + 2i, so i = 30 fills 67 and 68, the end of the 69-byte
    ''' body. A negative value or one above 65535 cannot fit the bytes, and like any exception here
    ''' it is swallowed so the function returns Nothing.
    ''' </summary>
    Public Function SetIZero(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Try
            Dim TempByte(69 - 1) As Byte
            TempByte(1 - 1) = CByte(Addr)
            TempByte(2 - 1) = &H10
            TempByte(3 - 1) = &H7
            TempByte(4 - 1) = &H27
            TempByte(5 - 1) = &H0
            TempByte(6 - 1) = &H1F
            TempByte(7 - 1) = &H3E
            Dim i As Integer
            For i = 0 To 31 - 1
                TempByte(7 + i * 2) = Mv.IZero(i) \ 256
                TempByte(8 + i * 2) = Mv.IZero(i) Mod 256
            Next
            Dim CRC As Long = LocalData.CRC(TempByte)
            Dim H As String, L As String
            Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
            Dim ChangeVal As Byte, Temp As Byte
            ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
            Temp = Val("&H" & CRCHex.Substring(2, 2))
            ReDim Preserve TempByte(71 - 1)
            TempByte(70 - 1) = Temp
            TempByte(71 - 1) = ChangeVal
            Return TempByte
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Reads &amp;H4D (77) registers from &amp;H0120. The reply is 3 + 154 + 2 = 159 bytes, decoded
    ''' by Case 159 into ValueHsh, ValueElecHsh and Dnarr.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H1
        TempByte(4 - 1) = &H20
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H4D
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 12 registers (&amp;HC) from &amp;H0063 to &amp;H006E, spanning the MCtypeIndex
    ''' register, the address and four link settings that SetPara writes, and the Ubb and Ibb pair.
    ''' The reply is 29 bytes, handled by Case 29. Declared without As, the function returns Object
    ''' holding the Byte array.
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer)
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H63
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &HC
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Writes 9 registers from &amp;H0064 with byte count &amp;H12, 18. Indexes 7-8 hold MV.Addr
    ''' big-endian; then four 4-byte groups follow, one per link i, at 9 + 4i to 12 + 4i: a zero
    ''' byte, BtlIndex(i) + 2, the data-bit digit and a parity code. Case 29 in DealData reads the
    ''' same registers back two bytes earlier in its frame, since its reply starts at &amp;H0063.
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        Dim TempByte(25 - 1) As Byte
        Dim st As String = ""
        Dim CRC1 As String = ""
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H10
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H64
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H9
        TempByte(7 - 1) = &H12
        TempByte(8 - 1) = Val(MV.Addr) \ 256
        TempByte(9 - 1) = Val(MV.Addr) Mod 256
        For i As Integer = 0 To 3
            ' Baud indexes are offset by 2 on the wire: BtlIndex 0 sends 2, up to 4 sending 6, and
            ' Case 29 maps those bytes back to 0 to 4.
            TempByte(10 + 4 * i) = MV.BtlIndex(i) + 2
            ' Only VerfyIndex 0, 1 and 2 set st; any other value keeps the previous link's string,
            ' and on the first link an empty st reaches CByte, which throws InvalidCastException.
            Select Case MV.VerfyIndex(i)
                Case 0
                    st = "n,8,1"
                Case 1
                    st = "o,8,1"
                Case 2
                    st = "e,8,1"
            End Select
            ' Character 3 of the "x,8,1" string is the data-bit count, so CByte("8") puts 8 in the
            ' group's third byte.
            TempByte(11 + 4 * i) = CByte(Mid(st, 3, 1))
            CRC1 = ""
            ' The parity letter becomes a code byte: n gives &H10, o &H20 and e &H40, which Case
            ' 29 turns back into VerfyIndex 0, 1 and 2.
            If Left(st, 1) = "n" Then
                CRC1 = "10"
            ElseIf Left(st, 1) = "o" Then
                CRC1 = "20"
            ElseIf Left(st, 1) = "e" Then
                CRC1 = "40"
            End If
            TempByte(12 + 4 * i) = "&H" & CRC1
        Next
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(27 - 1)
        TempByte(26 - 1) = Temp
        TempByte(27 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Sends function &amp;H75 with a fixed eleven-byte body and no caller data besides the
    ''' address; DealData reports any &amp;H75 reply that passes JudgeCheck as ClearElec without
    ''' reading its contents.
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer) As Byte()
        Dim TempByte(11 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H75
        TempByte(3 - 1) = &H0
        TempByte(4 - 1) = &H1
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H2
        TempByte(7 - 1) = &H4
        TempByte(8 - 1) = &H63
        TempByte(9 - 1) = &H35
        TempByte(10 - 1) = &H21
        TempByte(11 - 1) = &HFF
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(13 - 1)
        TempByte(12 - 1) = Temp
        TempByte(13 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Builds a six-byte request with the caller's function code, start address 0 and quantity
    ''' SwitchNumber split big-endian, and leaves the CRC to AddCrc. Assigning Addr and GNM straight
    ''' to Byte elements throws OverflowException outside 0 to 255. A function 1 reply is routed by
    ''' DealData to DealReadSwitch.
    ''' </summary>
    Public Function ReadSwitchState(ByVal Addr As Integer, ByVal GNM As Integer, ByVal SwitchNumber As Integer) As Byte()
        Dim Bt(6 - 1) As Byte
        Bt(0) = Addr
        Bt(1) = GNM
        Bt(2) = 0
        Bt(3) = 0
        Bt(4) = SwitchNumber \ 256
        Bt(5) = SwitchNumber Mod 256
        Return AddCrc(Bt)
    End Function

    ''' <summary>
    ''' Overload that reads the single register &amp;H016E with function 3; its 7-byte reply is
    ''' decoded by Case 7 only when CommandName selects the branch that copies Data(4) into
    ''' SwitchState.
    ''' </summary>
    Public Function ReadSwitchState(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H1
        TempByte(4 - 1) = &H6E
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Builds a function 5 single-coil write for coil Index: the value &amp;HFF00 turns it on and
    ''' &amp;H0000 off, the two values Modbus accepts for this function. Index is split big-endian,
    ''' so values above 65535 overflow. DealData maps the function 5 reply to SetSwitchStateOut.
    ''' </summary>
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal Index As Integer, ByVal IsOn As Boolean) As Byte()
        Dim Bt(6 - 1) As Byte
        Bt(0) = Addr
        Bt(1) = 5
        Bt(2) = Index \ 256
        Bt(3) = Index Mod 256
        If IsOn Then
            Bt(4) = 255
        Else
            Bt(4) = 0
        End If
        Bt(5) = 0
        Return AddCrc(Bt)
    End Function
    ''' <summary>
    ''' Reads the single register &amp;H012B; Case 7 decodes it only when CommandName selects the
    ''' branch that sets ReadState_ZT, taking bits 0 and 1 of Data(4) into State_ZT1 and State_ZT2.
    ''' </summary>
    Public Function ReadState_ZT(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H1
        TempByte(4 - 1) = &H2B
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H1
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Reads 13 registers (&amp;HD) from &amp;H016D. The reply is 3 + 26 + 2 = 31 bytes, and Case
    ''' 31 unpacks its bits into the State array.
    ''' </summary>
    Public Function ReadState(ByVal Addr As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = &H1
        TempByte(4 - 1) = &H6D
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &HD
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Builds a function &amp;H13 request whose bytes 2-3 carry count big-endian and whose
    ''' remaining bytes are fixed. The count goes through four hex digits: 300 gives "12C", padded
    ''' to "012C", so bytes &amp;H01 and &amp;H2C; a count above &amp;HFFFF keeps only its low four
    ''' digits.
    ''' </summary>
    Public Function ReadColdData1(ByVal Addr As Integer, ByVal count As Integer) As Byte()
        Dim TempByte(8 - 1) As Byte
        Dim Temp As String = Right("0000" & Hex(count), 4)
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H13
        TempByte(3 - 1) = "&H" & Left(Temp, 2)
        TempByte(4 - 1) = "&H" & Right(Temp, 2)
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = &H0
        TempByte(7 - 1) = &H0
        TempByte(8 - 1) = &HAC
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp1 As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp1 = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(10 - 1)
        TempByte(9 - 1) = Temp1
        TempByte(10 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Builds a function &amp;H12 request carrying year, month, day and hour. Each Integer is
    ''' written in decimal and then read as hex, so 23 becomes the byte &amp;H23; values must be 0
    ''' to 99 to give two digits, since 100 would read as &amp;H100 and overflow the Byte.
    ''' DealData's &amp;H12 branch renders Data(4) to Data(7) of the reply back with Hex the same
    ''' way.
    ''' </summary>
    Public Function ReadColdData2(ByVal Addr As Integer, ByVal Year As Integer, ByVal Month As Integer, ByVal day As Integer, ByVal hour As Integer) As Byte()
        Dim TempByte(10 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H12
        TempByte(3 - 1) = "&H" & Year.ToString.Trim
        TempByte(4 - 1) = "&H" & Month.ToString.Trim
        TempByte(5 - 1) = "&H" & day.ToString.Trim
        TempByte(6 - 1) = "&H" & hour.ToString.Trim
        TempByte(7 - 1) = &H0
        TempByte(8 - 1) = &H0
        TempByte(9 - 1) = &H0
        TempByte(10 - 1) = &HAC
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(12 - 1)
        TempByte(11 - 1) = Temp
        TempByte(12 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Generic function 3 read: Tempstr is the start register as four hex digits and Num the
    ''' register count, which must fit the single low byte at index 5. Tempstr "00D2" gives bytes
    ''' &amp;H00 and &amp;HD2; a shorter Tempstr makes Left and Right overlap, so "D2" sends
    ''' &amp;HD2 twice. The reply is 5 + 2 * Num bytes, so Num 60 gives 125, 120 gives 245 and 40
    ''' gives 85, lengths DealData decodes by CommandName.
    ''' </summary>
    Public Function ReadOutData(ByVal Addr As Integer, ByVal Tempstr As String, ByVal Num As Integer) As Byte()
        Dim TempByte(6 - 1) As Byte
        TempByte(1 - 1) = CByte(Addr)
        TempByte(2 - 1) = &H3
        TempByte(3 - 1) = "&H" & Left(Tempstr, 2)
        TempByte(4 - 1) = "&H" & Right(Tempstr, 2)
        TempByte(5 - 1) = &H0
        TempByte(6 - 1) = Num
        Dim CRC As Long = LocalData.CRC(TempByte)
        Dim H As String, L As String
        Dim CRCHex As String = Right("0000" & Hex(CRC), 4)
        Dim ChangeVal As Byte, Temp As Byte
        ChangeVal = Val("&H" & CRCHex.Substring(0, 2))
        Temp = Val("&H" & CRCHex.Substring(2, 2))
        ReDim Preserve TempByte(8 - 1)
        TempByte(7 - 1) = Temp
        TempByte(8 - 1) = ChangeVal
        Return TempByte
    End Function
    ''' <summary>
    ''' Turns one reply frame into a ModuleValue. JudgeCheck gates the frame; a failed check or an
    ''' unknown function code returns Nothing. Function 3 replies are told apart by Data.Length, the
    ''' full frame including the CRC, and where lengths collide by the shared CommandName, which
    ''' several branches clear to "" after use, so each read must be matched with its reply before
    ''' the next is decoded.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim Mv As New ModuleValue
        Dim ValueHsh As New Dictionary(Of String, String)
        Dim ValueElecHsh As New Dictionary(Of String, String)
        ' i is 1 throughout; it only promotes Byte operands to Long in the multiplications below,
        ' and the ^ operator makes those sums Double anyway.
        Dim i As Long = 1
        Dim St As String = ""
        Dim CRC, Btl As String
        Dim arr As ArrayList = New ArrayList
        Dim TempZT As String = ""
        i = 1
        If JudgeCheck(Data) Then
            If Data(1) = &H1 Then '读开关状态
                Mv.DataType = CommandType.ReadSwitchStateOUT
                ' DealReadSwitch is passed 1, so ArrSwitchState holds the two lowest bits of
                ' Data(3).
                Mv.ArrSwitchState = DealReadSwitch(Data, 1)
                Return Mv
            ElseIf Data(1) = &H5 Then '设置开关状态
                Mv.DataType = CommandType.SetSwitchStateOut
                Return Mv
            ElseIf Data(1) = &H13 Then '读冷冻数据1
                Mv.DataType = CommandType.ReadColdData1
                ' GatherTime is the local time when the reply is decoded, not a time from the
                ' device, and it is appended to every value string.
                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                ' Data(4) to Data(7) are shown with Hex as two digits each, so a byte &H23 shows
                ' as "23"; each entry is stored as "value,unit,time", with an empty unit for the
                ' time entry.
                St = Right("00" & Hex(Data(4)), 2) & "年" & Right("00" & Hex(Data(5)), 2) & "月" & Right("00" & Hex(Data(6)), 2) & "日" & Right("00" & Hex(Data(7)), 2) & "时"
                St &= ",," & Mv.GatherTime
                ValueHsh.Add("时间", St)
                ' Four bytes from Data(8) form a big-endian unsigned value divided by 100: &H00
                ' &H00 &H30 &H39 is 12345, shown as "123.45".
                St = Format(CDbl(i * Data(8) * 2 ^ 24 + i * Data(9) * 2 ^ 16 + i * Data(10) * 2 ^ 8 + Data(11)) / 100, "#0.00")
                St &= ",kWh," & Mv.GatherTime
                ValueHsh.Add("进线总有功电能", St)
                ' 84 further four-byte values follow from Data(12), so the reply needs at least
                ' 348 bytes (last read index 347) or IndexOutOfRangeException is thrown. Keys
                ' include k + 1, so Dictionary.Add never meets a duplicate.
                For k As Integer = 0 To 83
                    St = Format(CDbl(i * Data(12 + 4 * k) * 2 ^ 24 + i * Data(13 + 4 * k) * 2 ^ 16 + i * Data(14 + 4 * k) * 2 ^ 8 + Data(15 + 4 * k)) / 100, "#0.00")
                    St &= ",kWh," & Mv.GatherTime
                    ValueHsh.Add("出线第" & k + 1 & "路有功电能", St)
                Next
                Mv.ValueHsh = ValueHsh
                Return Mv
            ElseIf Data(1) = &H12 Then
                Mv.DataType = CommandType.ReadColdData2
                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                St = Right("00" & Hex(Data(4)), 2) & "年" & Right("00" & Hex(Data(5)), 2) & "月" & Right("00" & Hex(Data(6)), 2) & "日" & Right("00" & Hex(Data(7)), 2) & "时"
                St &= ",," & Mv.GatherTime
                ValueHsh.Add("时间", St)
                St = Format(CDbl(i * Data(8) * 2 ^ 24 + i * Data(9) * 2 ^ 16 + i * Data(10) * 2 ^ 8 + Data(11)) / 100, "#0.00")
                St &= ",kWh," & Mv.GatherTime
                ValueHsh.Add("进线总有功电能", St)
                For k As Integer = 0 To 83
                    St = Format(CDbl(i * Data(12 + 4 * k) * 2 ^ 24 + i * Data(13 + 4 * k) * 2 ^ 16 + i * Data(14 + 4 * k) * 2 ^ 8 + Data(15 + 4 * k)) / 100, "#0.00")
                    St &= ",kWh," & Mv.GatherTime
                    ValueHsh.Add("出线第" & k + 1 & "路有功电能", St)
                Next
                Mv.ValueHsh = ValueHsh
                Return Mv
            ElseIf Data(1) = &H3 Then
                ' Data.Length counts the whole frame, 3 header bytes plus 2 per register plus 2
                ' CRC bytes, so 7 means one register, 9 two and 11 three.
                Select Case Data.Length
                    Case 7
                        If CommandName = "读乘电流变比" Then '读出线电流乘电流变比
                            Mv.DataType = CommandType.ReadCBB
                            ' Only the low hex digit of Data(4) is used; character 4 of its
                            ' converted form maps to IsCbb(0) and character 1 to IsCbb(3),
                            ' matching SetCBB's order.
                            St = Right("00" & Hex(Data(4)), 2)
                            Btl = ZHuanHuan(Right(St, 1))
                            For k As Integer = 0 To 3
                                If CDbl(Mid(Btl, 4 - k, 1)) = 1 Then
                                    Mv.IsCbb(k) = True
                                Else

                                    Mv.IsCbb(k) = False
                                End If
                            Next
                        End If
                        If CommandName = "读继电器状态" Then '读继电器状态
                            Mv.DataType = CommandType.ReadSwitchStateOUT
                            Mv.SwitchState = Data(4)
                        End If
                        If CommandName = "读脉冲" Then '读脉冲 LCPD-Z5TD0000-JD-J22
                            Mv.DataType = CommandType.ReadMC
                            ' The register is read big-endian: &H01 &H02 gives 258.
                            Mv.MCtypeIndex = Data(3) * &H100 + Data(4)
                        End If
                        ' Bits come from the low hex digit of Data(4): character 4 of its
                        ' converted form sets State_ZT1 and character 3 sets State_ZT2, with "0"
                        ' giving the first literal and anything else the second.
                        If CommandName = "读取开关模块通讯状态" Then
                            Mv.DataType = CommandType.ReadState_ZT
                            St = Right("00" & Hex(Data(4)), 2)
                            Btl = ZHuanHuan(Right(St, 1))
                            If Mid(Btl, 4, 1) = "0" Then
                                Mv.State_ZT1 = "成功"
                            Else
                                Mv.State_ZT1 = "失败"
                            End If
                            If Mid(Btl, 3, 1) = "0" Then
                                Mv.State_ZT2 = "成功"
                            Else
                                Mv.State_ZT2 = "失败"
                            End If
                        End If
                    ' Two registers: the ReadInU0 branch divides each by 10, so &H00 &HFA gives
                    ' 25, while the ReadInUbb branch keeps them raw. If CommandName names neither,
                    ' DataType stays 0.
                    Case 9
                        If CommandName = "读进线电压量程电流量程" Then
                            Mv.DataType = CommandType.ReadInU0
                            Mv.U0 = (Data(3) * &H100 + Data(4)) / 10
                            Mv.I0 = (Data(5) * &H100 + Data(6)) / 10
                        End If
                        If CommandName = "读进线电压变比电流变比" Then
                            Mv.DataType = CommandType.ReadInUbb
                            Mv.Ubb = Data(3) * &H100 + Data(4)
                            Mv.Ibb = Data(5) * &H100 + Data(6)
                        End If
                    ' Three registers, six bytes each rendered as two hex digits, the inverse of
                    ' SetTime. Among the short replies only this branch clears CommandName; the
                    ' Case 7 and Case 9 branches leave it set.
                    Case 11
                        If CommandName = "读时钟" Then
                            CommandName = ""
                            Mv.Year = Right("00" & Hex(Data(3)), 2)
                            Mv.Month = Right("00" & Hex(Data(4)), 2)
                            Mv.Day = Right("00" & Hex(Data(5)), 2)
                            Mv.Hour = Right("00" & Hex(Data(6)), 2)
                            Mv.Minute = Right("00" & Hex(Data(7)), 2)
                            Mv.Second = Right("00" & Hex(Data(8)), 2)
                            Mv.DataType = CommandType.ReadTime
                        End If
                    ' The 111-register image from SearchSingleCmd: register r sits at Data(3 +
                    ' 2r). So Addr comes from register 100 (&H64, where SetPara writes it), Ubb
                    ' and Ibb from registers &H6D and &H6E, U0 and I0 from register 0, OutI from
                    ' register 2 and the time from register &H56 at Data(175).
                    Case 227
                        Mv.DataType = CommandType.SearchData
                        Mv.Addr = i * Data(203) * 2 ^ 8 + Data(204)
                        Mv.U0 = (i * Data(3) * 2 ^ 8 + Data(4)) / 10
                        Mv.I0 = (i * Data(5) * 2 ^ 8 + Data(6)) / 10
                        Mv.Ubb = i * Data(221) * 2 ^ 8 + Data(222)
                        Mv.Ibb = i * Data(223) * 2 ^ 8 + Data(224)
                        ' Btl and ModSetting are copied from the shared P_BTL and ComSettings
                        ' values, not from the frame.
                        Mv.Btl = P_BTL
                        Mv.ModSetting = ComSettings
                        ' Version is built from two hex digits per byte: &H01 &H0A gives "V01.0A".
                        Btl = Right("00" & Hex(Data(181)), 2) & Right("00" & Hex(Data(182)), 2)
                        Mv.Version = "V" & Left(Btl, 2) & "." & Right(Btl, 2)
                        ' Data(184) is the low byte of register 90 and selects a model string; any
                        ' other value gives the last literal.
                        Select Case Data(184)
                            Case 1
                                Mv.ProductModel = "LCPA-Z30"
                            Case 2
                                Mv.ProductModel = "LCPA-Z15"
                            Case 3
                                Mv.ProductModel = "LCPD-Z30"
                            Case 4
                                Mv.ProductModel = "LCPD-Z15"
                            Case Else
                                Mv.ProductModel = "未知型号"
                        End Select
                        ' DataType stays SearchData unless CommandName asks for the output ranges,
                        ' and the clock branch fills the time fields without changing DataType.
                        If CommandName = "读出线电流量程" Then
                            CommandName = ""
                            Mv.DataType = CommandType.ReadOutI
                            ' 60 registers from Data(7), each divided by 10: &H01 &H2C gives 30.
                            For k As Integer = 0 To 59
                                Mv.OutI(k) = (Data(7 + 2 * k) * &H100 + Data(8 + 2 * k)) / 10
                            Next
                        End If
                        If CommandName = "读时钟" Then '读
                            CommandName = ""
                            Mv.Year = Right("00" & Hex(Data(175)), 2)
                            Mv.Month = Right("00" & Hex(Data(176)), 2)
                            Mv.Day = Right("00" & Hex(Data(177)), 2)
                            Mv.Hour = Right("00" & Hex(Data(178)), 2)
                            Mv.Minute = Right("00" & Hex(Data(179)), 2)
                            Mv.Second = Right("00" & Hex(Data(180)), 2)
                        End If
                    ' 60 registers; CommandName chooses the DataType and the scaling. Voltage,
                    ' current and apparent readings are unsigned and divided by 100, so &H0B &HB8
                    ' (3000) gives "30.000"; active and reactive go through BMData and divide by
                    ' 100, power factor through BMData and divides by 10000. The ratio read fills
                    ' OutIbb raw and leaves OutData untouched.
                    Case 125
                        Select Case CommandName
                            Case "读出线电压"
                                Mv.DataType = CommandType.ReadOutDataU
                            Case "读出线电流"
                                Mv.DataType = CommandType.ReadOutDataI
                            Case "读出线视在"
                                Mv.DataType = CommandType.ReadOutDataS
                            Case "读出线有功"
                                Mv.DataType = CommandType.ReadOutDataP
                            Case "读出线无功"
                                Mv.DataType = CommandType.ReadOutDataQ
                            Case "读出线功率因数"
                                Mv.DataType = CommandType.ReadOutDataPF
                            Case "读出线变比"
                                Mv.DataType = CommandType.ReadOutBB
                                For k As Integer = 0 To 59
                                    Mv.OutIbb(k) = (i * Data(3 + 2 * k) * 2 ^ 8 + Data(4 + 2 * k))
                                Next
                        End Select
                        For j As Integer = 0 To 59
                            If CommandName = "读出线电压" Or CommandName = "读出线电流" Or CommandName = "读出线视在" Then
                                Mv.OutData(j) = Format(CDbl(i * Data(3 + 2 * j) * 2 ^ 8 + Data(4 + 2 * j)) / 100, "#0.000")
                            ElseIf CommandName = "读出线有功" Or CommandName = "读出线无功" Then
                                Mv.OutData(j) = Format(BMData(Data(3 + 2 * j), Data(4 + 2 * j)) / 100, "#0.000")
                            ElseIf CommandName = "读出线功率因数" Then
                                Mv.OutData(j) = Format(BMData(Data(3 + 2 * j), Data(4 + 2 * j)) / 10000, "#0.000")
                            End If
                        Next
                        ' CommandName is cleared even when it matched none of the Cases, so any
                        ' 125-byte reply consumes the pending name.
                        CommandName = ""
                    ' 31 registers read back as unsigned 16-bit values, the block SetIZero writes;
                    ' the formatted text is converted back to Integer on assignment.
                    Case 67
                        Mv.DataType = CommandType.ReadIZero
                        For k As Integer = 0 To 30
                            Mv.IZero(k) = Format(Data(3 + 2 * k) * 2 ^ 8 + Data(4 + 2 * k), "#0.000")
                        Next
                        CommandName = ""
                    ' Each of the 20 data bytes yields three OutU entries from character pairs
                    ' 7-8, 5-6 and 3-4 of its eight-character converted form; characters 1-2 are
                    ' not read. This is the inverse of SetOutU's packing.
                    Case 25
                        Mv.DataType = CommandType.ReadOutU
                        For k As Integer = 0 To 19
                            St = Right("00" & Hex(Data(3 + k)), 2)
                            St = ZHuanHuan(Left(St, 1)) & ZHuanHuan(Right(St, 1))
                            CRC = "00" & Mid(St, 7, 2)
                            CRC = BCDToHex(CRC)
                            Mv.OutU(3 * k) = Val("&H" & CRC)
                            CRC = "00" & Mid(St, 5, 2)
                            CRC = BCDToHex(CRC)
                            Mv.OutU(3 * k + 1) = Val("&H" & CRC)
                            CRC = "00" & Mid(St, 3, 2)
                            CRC = BCDToHex(CRC)
                            Mv.OutU(3 * k + 2) = Val("&H" & CRC)
                        Next
                    ' 120 registers as 60 four-byte big-endian values divided by 100, e.g. &H00
                    ' &H01 &H86 &HA0 (100000) gives "1000.0000". Names listed in the If go through
                    ' BMData4; all others use the unsigned sum.
                    Case 245
                        Select Case CommandName
                            Case "读出线有功电能"
                                Mv.DataType = CommandType.ReadOutDataYG
                            Case "读出线无功电能"
                                Mv.DataType = CommandType.ReadOutDataWG
                        End Select
                        For j As Integer = 0 To 59
                            If CommandName = "读出线总有功" Or CommandName = "读出线总无功" Then
                                Mv.OutData(j) = Format(BMData4(i * Data(3 + 4 * j), i * Data(4 + 4 * j), i * Data(5 + 4 * j), Data(6 + 4 * j)) / 100, "#0.0000")
                            Else
                                Mv.OutData(j) = Format((i * Data(3 + 4 * j) * 2 ^ 24 + Data(4 + 4 * j) * 2 ^ 16 + Data(5 + 4 * j) * 2 ^ 8 + Data(6 + 4 * j)) / 100, "#0.0000")
                            End If
                        Next
                        CommandName = ""
                    ' 40 registers as 20 four-byte values, scaled the same way as Case 245.
                    Case 85
                        Select Case CommandName
                            Case "读出线总有功"
                                Mv.DataType = CommandType.ReadOutDataZP
                            Case "读出线总无功"
                                Mv.DataType = CommandType.ReadOutDataZQ
                            Case "读出线总视在"
                                Mv.DataType = CommandType.ReadOutDataZS
                            Case "读出线总有功电能"
                                Mv.DataType = CommandType.ReadOutDataZYG
                            Case "读出线总无功电能"
                                Mv.DataType = CommandType.ReadOutDataZWG
                        End Select
                        For j As Integer = 0 To 19
                            If CommandName = "读出线总有功" Or CommandName = "读出线总无功" Then
                                Mv.OutData(j) = Format(BMData4(i * Data(3 + 4 * j), i * Data(4 + 4 * j), i * Data(5 + 4 * j), Data(6 + 4 * j)) / 100, "#0.0000")
                            Else
                                Mv.OutData(j) = Format((i * Data(3 + 4 * j) * 2 ^ 24 + Data(4 + 4 * j) * 2 ^ 16 + Data(5 + 4 * j) * 2 ^ 8 + Data(6 + 4 * j)) / 100, "#0.0000")
                            End If
                        Next
                        CommandName = ""
                    ' The first 20 of the frame's 24 registers, each through BMData and divided by
                    ' 10000, with no CommandName check.
                    Case 53
                        Mv.DataType = CommandType.ReadOutDataZPF
                        For j As Integer = 0 To 19
                            Mv.OutData(j) = Format(BMData(Data(3 + 2 * j), Data(4 + 2 * j)) / 10000, "#0.0000")
                        Next
                        CommandName = ""
                    ' Unpacks bits into State. Mid returns "0" or "1", which VB converts to False
                    ' or True. State(0) to State(2) take bits 0 to 2 of Data(4)'s low hex digit,
                    ' reading each converted digit as four characters with the lowest bit last.
                    Case 31
                        Mv.DataType = CommandType.ReadState
                        St = Right("00" & Hex(Data(4)), 2)
                        CRC = ZHuanHuan(Right(St, 1))
                        Mv.State(0) = Mid(CRC, 4, 1)
                        Mv.State(1) = Mid(CRC, 3, 1)
                        Mv.State(2) = Mid(CRC, 2, 1)
                        St = ""
                        CRC = ""
                        ' Data(9)-Data(10) go before Data(7)-Data(8), so the second register is
                        ' the high word of a 32-bit value; the loops below map its bits 0 to 29 to
                        ' State(3) to State(32), bit 0 coming from character 32.
                        For j As Integer = 9 To 10
                            St &= Right("0" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 7 To 8
                            St &= Right("0" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 0 To 7
                            CRC &= ZHuanHuan(Mid(St, j + 1, 1))
                        Next
                        For j As Integer = 29 To 0 Step -1
                            Mv.State(j + 3) = Mid(CRC, 32 - j, 1)
                        Next
                        St = ""
                        CRC = ""
                        ' Only the low hex digit of Data(17) is used: its bits 0 to 3 go to
                        ' State(82) to State(85).
                        For j As Integer = 17 To 17
                            St &= Right("00" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 2 To 2
                            CRC &= ZHuanHuan(Mid(St, j, 1))
                        Next
                        For j As Integer = 3 To 0 Step -1
                            Mv.State(j + 82) = Mid(CRC, 4 - j, 1)
                        Next
                        St = ""
                        CRC = ""
                        ' Data(20): bits 0 to 3 of the low digit fill State(86) to State(89), and
                        ' bit 0 of the high digit fills State(90).
                        St = Right("00" & Hex(Data(20)), 2)
                        CRC = ZHuanHuan(Right(St, 1))
                        Mv.State(86) = (Mid(CRC, 4, 1))
                        Mv.State(87) = (Mid(CRC, 3, 1))
                        Mv.State(88) = (Mid(CRC, 2, 1))
                        Mv.State(89) = (Mid(CRC, 1, 1))
                        CRC = ZHuanHuan(Mid(St, 1, 1))
                        Mv.State(90) = (Mid(CRC, 4, 1))
                        St = ""
                        CRC = ""
                        ' Each following register pair, Data(21)-Data(22) through
                        ' Data(27)-Data(28), is read as a 16-bit value whose bits 0 to 15 fill 16
                        ' consecutive State entries: 91-106, 107-122, 123-138 and 139-154.
                        ' Character 16, bit 0, lands in the first entry of each run.
                        For j As Integer = 21 To 22
                            St &= Right("00" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 0 To 3
                            CRC &= ZHuanHuan(Mid(St, j + 1, 1))
                        Next
                        For j As Integer = 15 To 0 Step -1
                            Mv.State(15 - j + 91) = (Mid(CRC, j + 1, 1))
                        Next
                        St = ""
                        CRC = ""
                        For j As Integer = 23 To 24
                            St &= Right("00" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 0 To 3
                            CRC &= ZHuanHuan(Mid(St, j + 1, 1))
                        Next
                        For j As Integer = 15 To 0 Step -1
                            Mv.State(15 - j + 107) = (Mid(CRC, j + 1, 1))
                        Next
                        St = ""
                        CRC = ""
                        For j As Integer = 25 To 26
                            St &= Right("00" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 0 To 3
                            CRC &= ZHuanHuan(Mid(St, j + 1, 1))
                        Next
                        For j As Integer = 15 To 0 Step -1
                            Mv.State(15 - j + 123) = (Mid(CRC, j + 1, 1))
                        Next
                        St = ""
                        CRC = ""
                        For j As Integer = 27 To 28
                            St &= Right("00" & Hex(Data(j)), 2)
                        Next
                        For j As Integer = 0 To 3
                            CRC &= ZHuanHuan(Mid(St, j + 1, 1))
                        Next
                        For j As Integer = 15 To 0 Step -1
                            Mv.State(15 - j + 139) = (Mid(CRC, j + 1, 1))
                        Next
                    Case 29 '读外围单元编号
                        ' The 12-register block from ReadPara: register &H63 sits at
                        ' Data(3)-Data(4), so Data(4) is the MCtypeIndex low byte and
                        ' Data(5)-Data(6) the address SetPara writes at &H64. Link j has its baud
                        ' byte at Data(8 + 4j) and parity byte at Data(10 + 4j), and Ubb and Ibb
                        ' come from registers &H6D and &H6E at Data(23) and Data(25).
                        Mv.DataType = CommandType.ReadPara
                        Mv.MCtypeIndex = Data(4)
                        Mv.Addr = i * Data(5) * 2 ^ 8 + Data(6)
                        Btl = ""
                        For j As Integer = 0 To 3
                            ' Baud bytes 2 to 6 map to BtlIndex 0 to 4, undoing SetPara's + 2; any
                            ' other value leaves the entry unchanged.
                            Select Case Data(8 + 4 * j)
                                Case 2
                                    Mv.BtlIndex(j) = 0
                                Case 3
                                    Mv.BtlIndex(j) = 1
                                Case 4
                                    Mv.BtlIndex(j) = 2
                                Case 5
                                    Mv.BtlIndex(j) = 3
                                Case 6
                                    Mv.BtlIndex(j) = 4
                            End Select
                            ' Parity bytes &H10, &H20 and &H40 map through the format strings to
                            ' VerfyIndex 0, 1 and 2. Btl is not reset per link, so an unrecognised
                            ' byte repeats the previous link's setting.
                            St = Right("00" & Hex(Data(10 + 4 * j)), 2)
                            Select Case Left(St, 2)
                                Case "10"
                                    Btl = "n,8,1"
                                Case "20"
                                    Btl = "o,8,1"
                                Case "40"
                                    Btl = "e,8,1"
                            End Select
                            Select Case Btl
                                Case "n,8,1"
                                    Mv.VerfyIndex(j) = 0
                                Case "o,8,1"
                                    Mv.VerfyIndex(j) = 1
                                Case "e,8,1"
                                    Mv.VerfyIndex(j) = 2
                                Case "n,8,2"
                                    Mv.VerfyIndex(j) = 3
                                Case "o,8,2"
                                    Mv.VerfyIndex(j) = 4
                                Case "e,8,2"
                                    Mv.VerfyIndex(j) = 5
                            End Select
                        Next
                        Mv.Ubb = i * Data(23) * 2 ^ 8 + Data(24)
                        Mv.Ibb = i * Data(25) * 2 ^ 8 + Data(26)
                    ' Seven four-byte values: the first three unsigned, the last four through
                    ' BMData4, all divided by 1000 into three-decimal strings.
                    Case 33 '读进线电能
                        Mv.DataType = CommandType.ReadXL_In
                        For j As Integer = 0 To 2
                            Mv.XLData_In(j) = Format((i * Data(3 + j * 4) * 2 ^ 24 + i * Data(4 + j * 4) * 2 ^ 16 + i * Data(5 + j * 4) * 2 ^ 8 + Data(6 + j * 4)) / 1000, "#0.000")
                        Next
                        For j As Integer = 3 To 6
                            Mv.XLData_In(j) = Format(BMData4(Data(3 + j * 4), Data(4 + j * 4), Data(5 + j * 4), Data(6 + j * 4)) / 1000, "#0.000")
                        Next
                        CommandName = ""
                    ' 120 two-byte values from Data(3): the first 60 unsigned and the next 60
                    ' through BMData, each divided by 100.
                    Case 247 '读出线电能
                        Mv.DataType = CommandType.ReadXL_Out
                        For j As Integer = 0 To 59
                            Mv.XLData_Out(j) = Format((i * Data(3 + j * 2) * 2 ^ 8 + Data(4 + j * 2)) / 100, "#0.00")
                        Next
                        For j As Integer = 60 To 119
                            Mv.XLData_Out(j) = Format(BMData(Data(3 + j * 2), Data(4 + j * 2)) / 100, "#0.00")
                        Next
                        CommandName = ""
                    Case 159 '读谐波数据
                        ' 77 registers of readings. Four-byte values are big-endian; voltages
                        ' divide by 100, currents and powers by 1000, the frequency is a single
                        ' register divided by 100, and power factors go through BMData divided by
                        ' 10000. Each value is stored as "value,unit,time" under its own key, with
                        ' an empty unit for power factors.
                        Mv.DataType = CommandType.ReadData
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' With &H00 &H00 &H5A &HF0 (23280) the first voltage entry becomes
                        ' "232.80,V," followed by GatherTime.
                        St = Format((i * Data(3) * 2 ^ 24 + i * Data(4) * 2 ^ 16 + i * Data(5) * 2 ^ 8 + Data(6)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("A相电压总谐波", St)
                        St = Format((i * Data(7) * 2 ^ 24 + i * Data(8) * 2 ^ 16 + i * Data(9) * 2 ^ 8 + Data(10)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("B相电压总谐波", St)
                        St = Format((i * Data(11) * 2 ^ 24 + i * Data(12) * 2 ^ 16 + i * Data(13) * 2 ^ 8 + Data(14)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("C相电压总谐波", St)
                        St = Format((i * Data(15) * 2 ^ 24 + i * Data(16) * 2 ^ 16 + i * Data(17) * 2 ^ 8 + Data(18)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线A相电流总谐波", St)
                        St = Format((i * Data(19) * 2 ^ 24 + i * Data(20) * 2 ^ 16 + i * Data(21) * 2 ^ 8 + Data(22)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线B相电流总谐波", St)
                        St = Format((i * Data(23) * 2 ^ 24 + i * Data(24) * 2 ^ 16 + i * Data(25) * 2 ^ 8 + Data(26)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线C相电流总谐波", St)

                        St = Format((i * Data(27) * 2 ^ 24 + i * Data(28) * 2 ^ 16 + i * Data(29) * 2 ^ 8 + Data(30)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("A相电压", St)
                        St = Format((i * Data(31) * 2 ^ 24 + i * Data(32) * 2 ^ 16 + i * Data(33) * 2 ^ 8 + Data(34)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("B相电压", St)
                        St = Format((i * Data(35) * 2 ^ 24 + i * Data(36) * 2 ^ 16 + i * Data(37) * 2 ^ 8 + Data(38)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("C相电压", St)
                        St = Format((i * Data(39) * 2 ^ 24 + i * Data(40) * 2 ^ 16 + i * Data(41) * 2 ^ 8 + Data(42)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("AB线电压", St)
                        St = Format((i * Data(43) * 2 ^ 24 + i * Data(44) * 2 ^ 16 + i * Data(45) * 2 ^ 8 + Data(46)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("BC线电压", St)
                        St = Format((i * Data(47) * 2 ^ 24 + i * Data(48) * 2 ^ 16 + i * Data(49) * 2 ^ 8 + Data(50)) / 100, "#0.00")
                        St &= ",V," & Mv.GatherTime
                        ValueHsh.Add("CA线电压", St)
                        St = Format((i * Data(51) * 2 ^ 8 + Data(52)) / 100, "#0.00")
                        St &= ",Hz," & Mv.GatherTime
                        ValueHsh.Add("频率", St)

                        St = Format((i * Data(53) * 2 ^ 24 + i * Data(54) * 2 ^ 16 + i * Data(55) * 2 ^ 8 + Data(56)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线A相电流", St)
                        St = Format((i * Data(57) * 2 ^ 24 + i * Data(58) * 2 ^ 16 + i * Data(59) * 2 ^ 8 + Data(60)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线B相电流", St)
                        St = Format((i * Data(61) * 2 ^ 24 + i * Data(62) * 2 ^ 16 + i * Data(63) * 2 ^ 8 + Data(64)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线C相电流", St)
                        St = Format((i * Data(65) * 2 ^ 24 + i * Data(66) * 2 ^ 16 + i * Data(67) * 2 ^ 8 + Data(68)) / 1000, "#0.000")
                        St &= ",A," & Mv.GatherTime
                        ValueHsh.Add("进线N相电流", St)
                        ' Active and reactive power readings go through BMData4 before dividing by
                        ' 1000, while apparent power is read as an unsigned sum.
                        St = Format(BMData4(i * Data(69), i * Data(70), i * Data(71), Data(72)) / 1000, "#0.000")
                        St &= ",kW," & Mv.GatherTime
                        ValueHsh.Add("进线总有功功率", St)
                        St = Format(BMData4(i * Data(73), i * Data(74), i * Data(75), Data(76)) / 1000, "#0.000")
                        St &= ",kvar," & Mv.GatherTime
                        ValueHsh.Add("进线总无功功率", St)
                        St = Format((i * Data(77) * 2 ^ 24 + i * Data(78) * 2 ^ 16 + i * Data(79) * 2 ^ 8 + Data(80)) / 1000, "#0.000")
                        St &= ",kVA," & Mv.GatherTime
                        ValueHsh.Add("进线总视在功率", St)
                        St = Format(BMData(Data(81), Data(82)) / 10000, "#0.0000")
                        St &= ",," & Mv.GatherTime
                        ValueHsh.Add("进线总功率因数", St)
                        ' Energy values are added to arr before the unit and time are appended, so
                        ' Dnarr holds eight bare numbers: the two totals, then three kWh and three
                        ' kvarh phase values, while ValueElecHsh keeps the suffixed strings.
                        St = Format((i * Data(83) * 2 ^ 24 + i * Data(84) * 2 ^ 16 + i * Data(85) * 2 ^ 8 + Data(86)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kWh," & Mv.GatherTime
                        ValueElecHsh.Add("进线总有功电能", St)
                        St = Format((i * Data(87) * 2 ^ 24 + i * Data(88) * 2 ^ 16 + i * Data(89) * 2 ^ 8 + Data(90)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kvarh," & Mv.GatherTime
                        ValueElecHsh.Add("进线总无功电能", St)

                        St = Format(BMData4(i * Data(91), i * Data(92), i * Data(93), Data(94)) / 1000, "#0.000")
                        St &= ",kW," & Mv.GatherTime
                        ValueHsh.Add("进线A相有功功率", St)
                        St = Format(BMData4(i * Data(95), i * Data(96), i * Data(97), Data(98)) / 1000, "#0.000")
                        St &= ",kW," & Mv.GatherTime
                        ValueHsh.Add("进线B相有功功率", St)
                        St = Format(BMData4(i * Data(99), i * Data(100), i * Data(101), Data(102)) / 1000, "#0.000")
                        St &= ",kW," & Mv.GatherTime
                        ValueHsh.Add("进线C相有功功率", St)
                        St = Format(BMData4(i * Data(103), i * Data(104), i * Data(105), Data(106)) / 1000, "#0.000")
                        St &= ",kvar," & Mv.GatherTime
                        ValueHsh.Add("进线A相无功功率", St)
                        St = Format(BMData4(i * Data(107), i * Data(108), i * Data(109), Data(110)) / 1000, "#0.000")
                        St &= ",kvar," & Mv.GatherTime
                        ValueHsh.Add("进线B相无功功率", St)
                        St = Format(BMData4(i * Data(111), i * Data(112), i * Data(113), Data(114)) / 1000, "#0.000")
                        St &= ",kvar," & Mv.GatherTime
                        ValueHsh.Add("进线C相无功功率", St)
                        St = Format((i * Data(115) * 2 ^ 24 + i * Data(116) * 2 ^ 16 + i * Data(117) * 2 ^ 8 + i * Data(118)) / 1000, "#0.000")
                        St &= ",kVA," & Mv.GatherTime
                        ValueHsh.Add("进线A相视在功率", St)
                        St = Format((i * Data(119) * 2 ^ 24 + i * Data(120) * 2 ^ 16 + i * Data(121) * 2 ^ 8 + i * Data(122)) / 1000, "#0.000")
                        St &= ",kVA," & Mv.GatherTime
                        ValueHsh.Add("进线B相视在功率", St)
                        St = Format((i * Data(123) * 2 ^ 24 + i * Data(124) * 2 ^ 16 + i * Data(125) * 2 ^ 8 + Data(126)) / 1000, "#0.000")
                        St &= ",kVA," & Mv.GatherTime
                        ValueHsh.Add("进线C相视在功率", St)
                        St = Format(BMData(Data(127), Data(128)) / 10000, "#0.0000")
                        St &= ",," & Mv.GatherTime
                        ValueHsh.Add("进线A相功率因数", St)
                        St = Format(BMData(Data(129), Data(130)) / 10000, "#0.0000")
                        St &= ",," & Mv.GatherTime
                        ValueHsh.Add("进线B相功率因数", St)
                        St = Format(BMData(Data(131), Data(132)) / 10000, "#0.0000")
                        St &= ",," & Mv.GatherTime
                        ValueHsh.Add("进线C相功率因数", St)
                        St = Format((i * Data(133) * 2 ^ 24 + i * Data(134) * 2 ^ 16 + i * Data(135) * 2 ^ 8 + Data(136)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kWh," & Mv.GatherTime
                        ValueElecHsh.Add("进线A相有功电能", St)
                        St = Format((i * Data(137) * 2 ^ 24 + i * Data(138) * 2 ^ 16 + i * Data(139) * 2 ^ 8 + Data(140)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kWh," & Mv.GatherTime
                        ValueElecHsh.Add("进线B相有功电能", St)
                        St = Format((i * Data(141) * 2 ^ 24 + i * Data(142) * 2 ^ 16 + i * Data(143) * 2 ^ 8 + Data(144)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kWh," & Mv.GatherTime
                        ValueElecHsh.Add("进线C相有功电能", St)
                        St = Format((i * Data(145) * 2 ^ 24 + i * Data(146) * 2 ^ 16 + i * Data(147) * 2 ^ 8 + Data(148)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kvarh," & Mv.GatherTime
                        ValueElecHsh.Add("进线A相无功电能", St)
                        St = Format((i * Data(149) * 2 ^ 24 + i * Data(150) * 2 ^ 16 + i * Data(151) * 2 ^ 8 + Data(152)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kvarh," & Mv.GatherTime
                        ValueElecHsh.Add("进线B相无功电能", St)
                        St = Format((i * Data(153) * 2 ^ 24 + i * Data(154) * 2 ^ 16 + i * Data(155) * 2 ^ 8 + Data(156)) / 100, "#0.0000")
                        arr.Add(St)
                        St &= ",kvarh," & Mv.GatherTime
                        ValueElecHsh.Add("进线C相无功电能", St)

                        Mv.ValueHsh = ValueHsh
                        Mv.ValueElecHsh = ValueElecHsh
                        Mv.Dnarr = arr
                End Select
                ' Every function 3 reply returns a ModuleValue; if no Case or CommandName matched,
                ' DataType is still 0, which no CommandType member uses because the enum starts at
                ' 1.
                Return Mv
            ElseIf Data(1) = &H10 Then
                ' A function &H10 reply echoes the start register in bytes 2 to 3, padded to four
                ' hex digits, e.g. &H00 &H63 gives "0063". SetMC writes register &H0063 and SetPara
                ' writes from &H0064.
                CRC = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                ' Replies to all ten write builders share function &H10, so only the echoed
                ' register tells them apart; a register matching none leaves DataType at 0.
                Select Case CRC
                    Case "0002"
                        Mv.DataType = CommandType.SetOutI
                    Case "006F"
                        Mv.DataType = CommandType.SetOutBB
                    Case "00D2"
                        Mv.DataType = CommandType.SetOutU
                    Case "0063"
                        Mv.DataType = CommandType.SetMC
                    Case "0064"
                        Mv.DataType = CommandType.SetPara
                    Case "00C3"
                        Mv.DataType = CommandType.SetCBB
                    Case "0056"
                        Mv.DataType = CommandType.SetTime
                    Case "006D"
                        Mv.DataType = CommandType.SetInUbb
                    Case "0000"
                        Mv.DataType = CommandType.SetInU0
                    Case "0727"
                        Mv.DataType = CommandType.SetIZero
                End Select
                Return Mv
            ElseIf Data(1) = &H75 Then
                ' The &H75 reply is reported without reading any payload.
                Mv.DataType = CommandType.ClearElec
                Return Mv
            Else
                ' Any other function code, including Modbus exception replies with the high bit
                ' set, returns Nothing.
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Turns the first data byte of a function 1 reply, Data(3), into one element per bit: gnm 1
    ''' gives two elements and gnm 2 four. Both hex digits are converted and joined, and the string
    ''' is read right to left, so rtnByt(0) is bit 0. Any other gnm leaves n at 0 and returns two
    ''' zero bytes.
    ''' </summary>
    Public Function DealReadSwitch(ByVal Data() As Byte, ByVal gnm As Integer) As Byte()
        Dim n As Integer
        If gnm = 1 Then
            n = 2
        ElseIf gnm = 2 Then
            n = 4
        End If
        Dim Headlen As Integer = 6
        Dim returnStr As String = ""
        Dim returnint As String = ""
        ' Math.Max keeps the array at least two elements long even when n is 0.
        Dim rtnByt(Math.Max(n, 2) - 1) As Byte
        Dim totalLen As Long
        totalLen = UBound(Data) + 1
        If totalLen < Headlen Then
        End If
        returnStr = Right("0" & Hex(Data(3)), 2)
        returnint = ZHuanHuan(Left(returnStr, 1)) & ZHuanHuan(Right(returnStr, 1))
        ' totalLen is reused as the length of the bit string, so position totalLen - i picks bit
        ' i.
        totalLen = Len(returnint)
        For i As Integer = 0 To n - 1
            ' Val turns each "0" or "1" character into the byte 0 or 1.
            rtnByt(i) = Val(Mid(returnint, totalLen - i, 1))
        Next
        Return rtnByt
    End Function
    ''' <summary>
    ''' Carries values both ways: builders read the settings to send from it, and DealData returns a
    ''' new instance whose DataType names the reply that filled it. Fields a reply does not touch
    ''' keep their initial values, such as U0 = 250 and I0 = 5.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public ModType As String = ""
        Public DataType As CommandType
        ''' <summary>
        ''' ValueHsh and ValueElecHsh map a reading's key to "value,unit,time" text; DealData
        ''' replaces them with freshly built dictionaries in the branches that fill them.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public ValueElecHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' BtlIndex and VerfyIndex hold one entry per link, four in all, matching the four groups
        ''' SetPara writes and Case 29 reads.
        ''' </summary>
        Public BtlIndex(4 - 1) As Integer
        Public VerfyIndex(4 - 1) As Integer
        Public UpdateDataTime As Integer
        ''' <summary>
        ''' OutI, OutIbb and OutU are strings parsed with Val when sent. SetOutI and Case 227 use
        ''' OutI(0) to OutI(59), SetOutBB sends all 84 OutIbb entries, and OutU(0) to OutU(59) pack
        ''' into SetOutU's 20 bytes.
        ''' </summary>
        Public OutI(84 - 1) As String
        Public OutIbb(84 - 1) As String
        Public OutU(84 - 1) As String
        ''' <summary>
        ''' Dnarr holds the bare energy numbers from Case 159, without unit or time.
        ''' </summary>
        Public Dnarr As ArrayList = New ArrayList
        Public SwitchArr(5 - 1) As String
        Public MCtypeIndex As Integer
        ''' <summary>
        ''' ArrSwitchState is set only from DealReadSwitch for function 1 replies and is Nothing
        ''' otherwise.
        ''' </summary>
        Public ArrSwitchState() As Byte
        Public SwitchState As Integer
        ''' <summary>
        ''' State has 175 entries; Case 31 fills State(0) to State(32) and State(82) to State(154).
        ''' </summary>
        Public State(175 - 1) As Boolean
        Public State_DL(1 - 1) As Boolean
        Public OutData(84 - 1) As String
        Public IsCbb(4 - 1) As Boolean
        Public Version As String
        Public ProductModel As String
        ''' <summary>
        ''' Time fields are two-hex-digit strings such as "45", the form SetTime sends and Case 11
        ''' and Case 227 produce.
        ''' </summary>
        Public Year As String
        Public Month As String
        Public Day As String
        Public Hour As String
        Public Minute As String
        Public Second As String
        Public State_ZT1 As String
        Public State_ZT2 As String
        ''' <summary>
        ''' XLData_In holds Case 33's seven values and XLData_Out Case 247's 120, both as formatted
        ''' text.
        ''' </summary>
        Public XLData_In(7 - 1) As String
        Public XLData_Out(120 - 1) As String
        ''' <summary>
        ''' IZero holds the 31 values SetIZero sends and Case 67 reads back; each must lie in 0 to
        ''' 65535 to be sent.
        ''' </summary>
        Public IZero(31 - 1) As Integer

    End Class


    ''' <summary>
    ''' SearchData is 1 and each later member counts up by one, so no member is 0 and a DataType
    ''' left at its default means no decoding matched. Inserting a member mid-list renumbers every
    ''' member after it.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadOutBB
        ReadOutU
        SetOutI
        SetOutBB
        SetOutU
        ReadPara
        SetPara
        ReadData
        ClearElec
        ReadSwitchStateOUT
        ReadState
        ReadOutDataI
        ReadOutDataP
        ReadOutDataQ
        ReadOutDataS
        ReadOutDataPF
        ReadOutDataYG
        ReadOutDataWG
        ReadOutDataZP
        ReadOutDataZQ
        ReadOutDataZS
        ReadOutDataZPF
        ReadOutDataZYG
        ReadOutDataZWG
        ReadCBB
        SetCBB
        ReadOutI
        SetSwitchStateOut
        SetTime
        ReadColdData1
        ReadColdData2
        ReadInU0
        ReadInUbb
        SetInU0
        SetInUbb
        ReadTime
        ReadSwitchState
        ReadMC
        ReadState_ZT

        ReadXL_In
        ReadXL_Out
        ReadIZero
        SetIZero
        ReadOutDataU
        SetMC
    End Enum
End Class
