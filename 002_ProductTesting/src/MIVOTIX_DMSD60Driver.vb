''' <summary>
''' Builds request frames in the Modbus RTU layout for a multi-channel electricity meter and decodes
''' the meter's replies into ModuleValue records. Each request builder fills in the slave address, a
''' function code (3 to read registers, 6 to write one, &amp;H10 to write several) and the register
''' start and count or payload. It then asks CRC for a checksum of those bytes, widens the array and
''' appends the checksum low byte first. DealData first needs LocalData.JudgeCheck to accept a
''' reply, then chooses its meaning by function code and, for reads, by total length, because each
''' read request's register count fixes the reply length. Where two requests give replies of the
''' same length, the shared LocalData.CommandName string must be set by the caller before sending,
''' and some branches clear it once they have used it.
''' </summary>
Public Class MIVOTIX_DMSD60Driver
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' The request is built in a six-byte array first (indexes 0–5) because CRC is computed
        ' over exactly the bytes present; the array is widened only after the checksum is known.
        Dim TempBuffer(5) As Byte
        ' Addr is the slave address and must lie in 0–255 to fit the byte; every builder puts it
        ' first.
        TempBuffer(0) = Addr
        ' Function 3 reads holding registers; bytes 2–5 ask for 23 (&H17) registers from register
        ' 0, so the reply is 3 + 46 + 2 = 51 bytes, the length DealData treats as a search result.
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H0
        TempBuffer(4) = &H0
        TempBuffer(5) = &H17
        ' CRC returns a Long; only its low four hex digits are kept below, so anything above
        ' &HFFFF is dropped by Strings.Right.
        Dim crccode As Long = CRC(TempBuffer)
        ' Padding with "0000" before taking the right four characters turns a short value such as
        ' &H2B (Hex gives "2B") into "002B", so the two Substring calls always see two digits
        ' each.
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        ' TempByte1 holds the high byte and TempByte2 the low byte; for a checksum of &H1A2B they
        ' are &H1A and &H2B.
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ' ReDim Preserve keeps bytes 0–5 and adds indexes 6 and 7 for the checksum.
        ReDim Preserve TempBuffer(7)
        ' The low byte goes first, so a checksum of &H1A2B is sent as &H2B then &H1A.
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Builds a function-3 read of one data block. Index 0 asks for 37 (&amp;H25) registers from
    ''' &amp;H1000, which gives a 79-byte reply. Any other Index asks for 29 (&amp;H1D) registers
    ''' from 4104 + 29 × Index, which gives a 63-byte reply. DealData reports both lengths as
    ''' ReadDcs.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        Dim hexvalue As String = ""
        If Index = 0 Then
            TempBuffer(2) = &H10
            TempBuffer(3) = &H0
            TempBuffer(4) = &H0
            TempBuffer(5) = &H25
        Else
            ' Index 1 gives 4104 + 29 = 4133 = &H1025, which is &H1000 + 37, the register just
            ' past the Index 0 block; Index 2 gives 4162 = &H1042. Values above &HFFFF lose their
            ' high digits in Strings.Right.
            hexvalue = Strings.Right("0000" & Hex(4104 + 29 * Index), 4)
            ' Assigning text such as "&H10" to a Byte relies on the implicit string conversion,
            ' which reads the &H prefix as hexadecimal, so "&H" & "10" stores 16.
            TempBuffer(2) = "&H" & Strings.Left(hexvalue, 2)
            TempBuffer(3) = "&H" & Strings.Right(hexvalue, 2)
            TempBuffer(4) = &H0
            TempBuffer(5) = &H1D
        End If
        ' The checksum covers the six request bytes, whichever branch filled bytes 2–5.
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Same shape as ReadData on a second register area. Index 0 reads 50 (&amp;H32) registers from
    ''' &amp;H1100 for a 105-byte reply; other Index values read 44 (&amp;H2C) registers from 4358 +
    ''' 44 × Index for a 93-byte reply. DealData decodes both as ReadDataKZ, and the shorter reply
    ''' lacks the three voltages.
    ''' </summary>
    Public Function ReadDataKZ(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        Dim hexvalue As String = ""
        If Index = 0 Then
            TempBuffer(2) = &H11
            TempBuffer(3) = &H0
            TempBuffer(4) = &H0
            TempBuffer(5) = &H32
        Else
            ' Index 1 gives 4358 + 44 = 4402 = &H1132, which is &H1100 + 50, right after the Index
            ' 0 block.
            hexvalue = Strings.Right("0000" & Hex(4358 + 44 * (Index)), 4)
            TempBuffer(2) = "&H" & Strings.Left(hexvalue, 2)
            TempBuffer(3) = "&H" & Strings.Right(hexvalue, 2)
            TempBuffer(4) = &H0
            TempBuffer(5) = &H2C
        End If
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Reads ten registers from 4622 + 10 × Index, with no special case for Index 0: Index 0 starts
    ''' at &amp;H120E and Index 1 at 4632 = &amp;H1218. The 25-byte reply gets labelled extended
    ''' values in DealData only when LocalData.CommandName is "读扩展电能".
    ''' </summary>
    Public Function ReadElecKZ(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim TempBuffer(5) As Byte

        Dim hexvalue As String = Strings.Right("0000" & Hex(4622 + 10 * Index), 4)
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = "&H" & Strings.Left(hexvalue, 2)
        TempBuffer(3) = "&H" & Strings.Right(hexvalue, 2)
        TempBuffer(4) = &H0
        TempBuffer(5) = &HA

        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Reads a 61-register record. IsDay selects the base &amp;H2000 or &amp;H3000, and each Index
    ''' step moves 61 registers, so day Index 1 starts at 8192 + 61 = 8253 = &amp;H203D. DealData
    ''' decodes the 127-byte reply (3 + 122 + 2) and tells day from month only through
    ''' LocalData.CommandName.
    ''' </summary>
    Public Function ReadColdData(ByVal Addr As Integer, ByVal IsDay As Boolean, ByVal Index As Integer) As Byte()
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        Dim hexvalue As String = ""
        If IsDay Then
            hexvalue = Strings.Right("0000" & Hex(&H2000 + 61 * Index), 4)
        Else
            hexvalue = Strings.Right("0000" & Hex(&H3000 + 61 * Index), 4)
        End If
        TempBuffer(2) = "&H" & Strings.Left(hexvalue, 2)
        TempBuffer(3) = "&H" & Strings.Right(hexvalue, 2)
        TempBuffer(4) = &H0
        ' The register count is 61 in decimal (&H3D), equal to the step between records, so
        ' consecutive Index values read adjacent records.
        TempBuffer(5) = 61
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Reads two registers from &amp;H4000. The 9-byte reply has the same length as the baud-rate
    ''' reply, so DealData treats it as an event reply whenever LocalData.CommandName is not "读波特率".
    ''' </summary>
    Public Function ReadEvent(ByVal Addr As Integer) As Byte()
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        Dim hexvalue As String = ""
        TempBuffer(2) = &H40
        TempBuffer(3) = &H0
        TempBuffer(4) = &H0
        TempBuffer(5) = &H2

        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Reads thirty (&amp;H1E) registers from &amp;H5000 + 30 × Index; for example Index 1 starts
    ''' at 20510 = &amp;H501E. The 65-byte reply holds three groups of five energy values. The frame
    ''' is returned as Object, so callers cast it back to Byte().
    ''' </summary>
    Public Function ReadElecSingle(ByVal Addr As Integer, ByVal Index As Integer) As Object
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        Dim str As String = Strings.Right("0000" & Hex(20480 + 30 * Index), 4)
        TempBuffer(2) = "&H" & Strings.Left(str, 2)
        TempBuffer(3) = "&H" & Strings.Right(str, 2)
        TempBuffer(4) = &H0
        TempBuffer(5) = &H1E
        Dim crccode As Long = CRC(TempBuffer)
        ' str is reused here for the checksum digits once it has supplied the register address.
        str = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '读表地址命令
    Public Function ReadAddr(ByVal Addr As Integer) As Object
        ' Reads the single register 0. DealData reads the 7-byte reply as the address only when
        ' LocalData.CommandName is "读地址"; otherwise it takes the reply as the ReadZX value.
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H0
        TempBuffer(4) = &H0
        TempBuffer(5) = &H1
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设表地址
    Public Function SetAddr(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Function 6 writes one register: register 0 receives Mv.Addr as the new address, while
        ' the frame still goes to the current address Addr.
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H6
        TempBuffer(2) = &H0
        TempBuffer(3) = &H0
        ' Byte 4 is the value's high byte and is always zero, so Mv.Addr must be 0–255. DealData
        ' maps the echoed register "0000" to SetAddr.
        TempBuffer(4) = &H0
        TempBuffer(5) = Mv.Addr
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '读波特率
    Public Function ReadBTL(ByVal Addr As Integer) As Object
        ' Reads two registers from register 4, the same area that SetBTL and SetBTL06 write.
        ' DealData decodes the 9-byte reply as serial settings only when LocalData.CommandName is
        ' exactly "读波特率".
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H4
        TempBuffer(4) = &H0
        TempBuffer(5) = &H2
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设波特率
    Public Function SetBTL(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Function &H10 writes two registers from register 4 with a byte count of 4. The payload
        ' sits at bytes 7–10 and the checksum at 11–12, so the frame ends up 13 bytes long.
        Dim TempBuffer(10) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        TempBuffer(2) = &H0
        TempBuffer(3) = &H4
        TempBuffer(4) = &H0
        TempBuffer(5) = &H2
        TempBuffer(6) = &H4
        Dim TempStr As String = ""
        ' Byte 7 is never assigned and stays 0. Byte 8 is BtlIndex + 2, so index 0 is sent as 2,
        ' and DealData subtracts 2 when it reads the value back.
        TempBuffer(8) = Mv.BtlIndex + 2
        ' DataBitsIndex is sent unchanged; on the read side DealData maps the bytes 8, 7, 6 and 5
        ' to indexes 0, 1, 2 and 3.
        TempBuffer(9) = Mv.DataBitsIndex
        TempStr = ""
        ' Parity picks the high hex digit: indexes 0, 1 and 2 become 1, 2 and 4, and any other
        ' index leaves TempStr empty.
        Select Case Mv.ParityIndex
            Case 0
                TempStr = "1"
            Case 1
                TempStr = "2"
            Case 2
                TempStr = "4"
        End Select
        ' In VB the + binds tighter than &, so StopBitsIndex + 1 is computed first and then
        ' appended as a digit; ParityIndex 1 with StopBitsIndex 0 gives "2" & 1 = "21".
        TempStr = TempStr & Mv.StopBitsIndex + 1
        ' "&H21" converts to 33, one byte with parity in the high nibble and stop bits in the low
        ' nibble; DealData splits the same two hex digits apart again.
        TempBuffer(10) = "&H" & TempStr
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(12)
        TempBuffer(11) = TempByte2
        TempBuffer(12) = TempByte1
        Return TempBuffer
    End Function

    '设通讯速率
    Public Function SetBTL06(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Writes only register 4 (count 1, byte count 2) with the rate index, so data bits, parity
        ' and stop bits are left alone. The reply echoes start &H0004 just as SetBTL's does, so
        ' DealData tells the two apart only when LocalData.CommandName is "单独设置波特率".
        Dim TempBuffer(8) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        TempBuffer(2) = &H0
        TempBuffer(3) = &H4
        TempBuffer(4) = &H0
        TempBuffer(5) = &H1
        TempBuffer(6) = &H2

        Dim TempStr As String = ""
        ' Byte 7, the register's high byte, stays 0; byte 8 carries BtlIndex + 2, as in SetBTL.
        TempBuffer(8) = Mv.BtlIndex + 2
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(10)
        TempBuffer(9) = TempByte2
        TempBuffer(10) = TempByte1
        Return TempBuffer
    End Function

    '读时间
    Public Function ReadTime(ByVal Addr As Integer) As Object
        ' Reads three registers from register 1; the 11-byte reply holds six bytes, one each for
        ' year, month, day, hour, minute and second.
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H1
        TempBuffer(4) = &H0
        TempBuffer(5) = &H3
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设时间
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Writes three registers from register 1 with six payload bytes, so the frame is 15 bytes
        ' long with the checksum at 13 and 14.
        Dim TempBuffer(12) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        TempBuffer(2) = &H0
        TempBuffer(3) = &H1
        TempBuffer(4) = &H0
        TempBuffer(5) = &H3
        ' The byte count of 6 must equal 2 × the register count in bytes 4–5.
        TempBuffer(6) = &H6
        ' Each field string is read as hex, so its decimal digits become the byte's two nibbles:
        ' Months "12" becomes &H12 = 18. DealData reverses this with Hex, giving "12" back.
        TempBuffer(7) = Val("&H" & Mv.Years)
        TempBuffer(8) = Val("&H" & Mv.Months)
        TempBuffer(9) = Val("&H" & Mv.Days)
        TempBuffer(10) = Val("&H" & Mv.Hours)
        TempBuffer(11) = Val("&H" & Mv.Minutes)
        TempBuffer(12) = Val("&H" & Mv.Seconds)

        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(14)
        TempBuffer(13) = TempByte2
        TempBuffer(14) = TempByte1
        Return TempBuffer
    End Function

    '读总召地址
    Public Function ReadZX(ByVal Addr As Integer) As Object
        ' Reads the single register &H98; DealData decodes the 7-byte reply as ReadZX unless the
        ' trimmed LocalData.CommandName is "读地址".
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H98
        TempBuffer(4) = &H0
        TempBuffer(5) = &H1
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设置总召
    Public Function SetZX(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Writes register &H98 with one value (count 1, byte count 2). Byte 7 stays 0 and only
        ' byte 8 is filled, so the converted value must fit in 0–255.
        Dim TempBuffer(8) As Byte
        Dim TempStr As String = ""
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        TempBuffer(2) = &H0
        TempBuffer(3) = &H98
        TempBuffer(4) = &H0
        TempBuffer(5) = &H1
        TempBuffer(6) = &H2
        ' The "00" prefix lets a short ZXStr still supply four characters on each side: with ZXStr
        ' "12", TempStr is "0012", and its left and right four characters are both "0012". Both
        ' pieces go through LocalData.BCDToHex, and the joined result is read as hex.
        TempStr = "00" & Mv.ZXStr.Trim
        TempStr = LocalData.BCDToHex(Strings.Left(TempStr, 4)) & LocalData.BCDToHex(Strings.Right(TempStr, 4))
        TempBuffer(8) = Val("&H" & TempStr & "&")
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(10)
        TempBuffer(9) = TempByte2
        TempBuffer(10) = TempByte1
        Return TempBuffer
    End Function

    '读UI
    Public Function ReadUI(ByVal Addr As Integer) As Object
        ' Reads seven registers from &H10. This 19-byte reply has the same length as ReadBB's, so
        ' DealData decodes it as UI values unless LocalData.CommandName is "读变比".
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H10
        TempBuffer(4) = &H0
        TempBuffer(5) = &H7
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设置UI
    Public Function SetUI(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Writes the same seven registers: U0, then I01–I06, each as a big-endian 16-bit word, 14
        ' (&HE) bytes in all. The frame is 23 bytes long with the checksum at 21–22.
        Dim TempBuffer(20) As Byte
        Dim TempStr As String = ""
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        TempBuffer(2) = &H0
        TempBuffer(3) = &H10
        TempBuffer(4) = &H0
        TempBuffer(5) = &H7
        TempBuffer(6) = &HE
        ' U0 = 220 gives Hex "DC", padded to "00DC", so bytes 7 and 8 become &H00 and &HDC. A
        ' value above 65535 keeps only its low four hex digits.
        TempStr = Strings.Right("0000" & Hex(Mv.U0), 4)
        TempBuffer(7) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(8) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.I01), 4)
        TempBuffer(9) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(10) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.I02), 4)
        TempBuffer(11) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(12) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.I03), 4)
        TempBuffer(13) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(14) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.I04), 4)
        TempBuffer(15) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(16) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.I05), 4)
        TempBuffer(17) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(18) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.I06), 4)
        TempBuffer(19) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(20) = "&H" & Strings.Right(TempStr, 2)

        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(22)
        TempBuffer(21) = TempByte2
        TempBuffer(22) = TempByte1
        Return TempBuffer
    End Function

    '读变比
    Public Function ReadBB(ByVal Addr As Integer) As Object
        ' Reads seven registers from register 6; the 51-byte search reply carries the same values
        ' from register 6 onward.
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        TempBuffer(2) = &H0
        TempBuffer(3) = &H6
        TempBuffer(4) = &H0
        TempBuffer(5) = &H7
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设置变比
    Public Function SetBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Object
        ' Mirrors SetUI for register 6, writing Ubb, then Ibb1–Ibb6, as seven big-endian words
        ' with the same 23-byte frame. DealData recognises the echoed start "0006" as SetBB.
        Dim TempBuffer(20) As Byte
        Dim TempStr As String = ""
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        TempBuffer(2) = &H0
        TempBuffer(3) = &H6
        TempBuffer(4) = &H0
        TempBuffer(5) = &H7
        TempBuffer(6) = &HE
        TempStr = Strings.Right("0000" & Hex(Mv.Ubb), 4)
        TempBuffer(7) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(8) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.Ibb1), 4)
        TempBuffer(9) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(10) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.Ibb2), 4)
        TempBuffer(11) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(12) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.Ibb3), 4)
        TempBuffer(13) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(14) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.Ibb4), 4)
        TempBuffer(15) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(16) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.Ibb5), 4)
        TempBuffer(17) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(18) = "&H" & Strings.Right(TempStr, 2)
        TempStr = Strings.Right("0000" & Hex(Mv.Ibb6), 4)
        TempBuffer(19) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(20) = "&H" & Strings.Right(TempStr, 2)
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(22)
        TempBuffer(21) = TempByte2
        TempBuffer(22) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Function 6 writes one ratio register at 7 + Index with the value Mv.BB, so Index 0 targets
    ''' register 7 and Index 5 targets register &amp;H0C. DealData maps echoed registers
    ''' &amp;H06–&amp;H0C to SetBB, so Index −1 through 5 are recognised.
    ''' </summary>
    Public Function SetBB06(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer) As Object
        Dim TempBuffer(5) As Byte
        Dim TempStr As String = ""
        Dim Varaddr As String = ""
        TempBuffer(0) = Addr
        TempBuffer(1) = &H6
        ' Worked case: Index 3 gives 7 + 3 = 10, text "000A", so bytes 2 and 3 become &H00 and
        ' &H0A.
        Varaddr = Strings.Right("0000" & Hex(7 + Index), 4)
        TempBuffer(2) = "&H" & Strings.Left(Varaddr, 2)
        TempBuffer(3) = "&H" & Strings.Right(Varaddr, 2)
        ' Mv.BB is split big-endian into bytes 4 and 5; a value above &HFFFF keeps only its low
        ' four hex digits.
        TempStr = Strings.Right("0000" & Hex(Mv.BB), 4)
        TempBuffer(4) = "&H" & Strings.Left(TempStr, 2)
        TempBuffer(5) = "&H" & Strings.Right(TempStr, 2)

        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Writes ten registers (byte count 20, &amp;H14) of preset energy values for channel Index,
    ''' starting at 4119 + 29 × (Index − 1). Index 1 gives &amp;H1017 and Index 2 gives 4148 =
    ''' &amp;H1034. DealData maps these start addresses for Index 1–6 back to setElec. The frame is
    ''' 29 bytes long with the checksum at 27–28.
    ''' </summary>
    Public Function SetElecSingle(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer) As Object
        Dim TempBuffer(26) As Byte
        Dim TempStr As String = ""
        Dim TmpStr As String = ""
        Dim elecList As ArrayList = Mv.SetElec
        Dim temstr1 As String = ""
        TempBuffer(0) = Addr
        TempBuffer(1) = &H10
        Dim Paraddr As String = Strings.Right("0000" & Hex(4119 + 29 * (Index - 1)), 4)
        TempBuffer(2) = "&H" & Strings.Left(Paraddr, 2)
        TempBuffer(3) = "&H" & Strings.Right(Paraddr, 2)
        TempBuffer(4) = &H0
        TempBuffer(5) = &HA
        TempBuffer(6) = &H14
        ' Each entry of Mv.SetElec goes through LocalData.Qhex and is padded to eight hex digits,
        ' four bytes per value. Five entries make exactly the forty digits the next loop uses, and
        ' any digits past forty are not sent.
        For i = 0 To elecList.Count - 1
            temstr1 = temstr1 & Strings.Right("00000000" & LocalData.Qhex(elecList(i)), 8)
        Next
        ' Mid counts from 1, so byte i0 takes characters 2 × i0 + 1 and the one after it: i0 0
        ' reads digits 1–2, and i0 19 reads digits 39–40.
        For i0 As Integer = 0 To 19
            TempBuffer(i0 + 7) = "&H" & Mid(temstr1, 2 * i0 + 1, 2)
        Next
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(28)
        TempBuffer(27) = TempByte2
        TempBuffer(28) = TempByte1
        Return TempBuffer
    End Function

    '读电能
    Public Function ReadElec(ByVal Addr As Integer, ByVal Index As Integer) As Object
        ' Reads ten registers from 4119 + 29 × Index, so Index 0 reads &H1017, the block that
        ' SetElecSingle writes for Index 1. The two methods' Index values differ by one for the
        ' same block. DealData files the 25-byte reply as ReadSetElec unless LocalData.CommandName
        ' is "读扩展电能".
        Dim TempBuffer(5) As Byte
        TempBuffer(0) = Addr
        TempBuffer(1) = &H3
        Dim str As String = Strings.Right("0000" & Hex(4119 + 29 * (Index)), 4)
        TempBuffer(2) = "&H" & Strings.Left(str, 2)
        TempBuffer(3) = "&H" & Strings.Right(str, 2)
        TempBuffer(4) = &H0
        TempBuffer(5) = &HA
        Dim crccode As Long = CRC(TempBuffer)
        str = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    '设置电能
    Public Function SetElec(ByVal Addr As Integer, ByVal Index As Integer) As Object
        ' Function 6 writes register &H0D with Index + 1: Index 0 and the Else branch both give
        ' Index + 1, so Index 0 sends 1 and Index 3 sends 4. DealData reports the echoed register
        ' "000D" as ClearElec.
        Dim TempBuffer(5) As Byte
        Dim TempStr As String = ""
        Dim TmpStr As String = ""
        TempBuffer(0) = Addr
        TempBuffer(1) = &H6
        TempBuffer(2) = &H0
        TempBuffer(3) = &HD
        TempBuffer(4) = &H0
        If Index = 0 Then
            TempBuffer(5) = 1
        Else
            TempBuffer(5) = Index + 1
        End If
        Dim crccode As Long = CRC(TempBuffer)
        Dim str As String = Strings.Right("0000" & Hex(crccode), 4)
        Dim TempByte1 As Byte = Val("&H" & str.Substring(0, 2))
        Dim TempByte2 As Byte = Val("&H" & str.Substring(2, 2))
        ReDim Preserve TempBuffer(7)
        TempBuffer(6) = TempByte2
        TempBuffer(7) = TempByte1
        Return TempBuffer
    End Function

    ''' <summary>
    ''' Turns one complete reply into a ModuleValue. It returns Nothing when LocalData.JudgeCheck
    ''' rejects the bytes or the function code is not 3, 6 or 16. Write echoes (6 and 16) are
    ''' classified only by the register address in bytes 2–3. Read replies are classified by
    ''' Data.Length, which equals 5 + 2 × the registers requested. An unknown length returns a
    ''' ModuleValue whose DataType is still 0, a value no CommandType member has.
    ''' </summary>
    Public Function DealData(ByVal Data As Byte(), ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim Mv As New ModuleValue
        ' hsh collects labelled readings as "value,unit,time" text. Dictionary.Add throws on a
        ' repeated key, so each branch uses every label only once.
        Dim hsh As New Dictionary(Of String, String)
        ' TempDou stays 1 and multiplies into the byte arithmetic so that each expression is a
        ' Double. Without it, Byte × &H10000 × &H100 is Integer arithmetic and overflows once the
        ' top byte reaches &H80.
        Dim TempDou As Double = 1
        Dim TempDou2 As Double = 0
        Dim TempDou3 As Double = 0
        Dim ipfData As Double = 0
        Dim TempStr As String = ""
        Dim Dn As Double

        ' dnList receives energy values as plain text in reply order, before units are appended;
        ' DNArr is set to it even in branches that add nothing.
        Dim dnList As New ArrayList
        '判断是否符合数据标准
        TempDou = 1
        If LocalData.JudgeCheck(Data) Then
            ' A function-6 echo repeats the written register in bytes 2–3. Hex gives upper-case
            ' digits without padding, so each byte is padded to two characters: bytes 0 and &H0D
            ' give "00" & "0D" = "000D".
            If Data(1) = 6 Then
                Dim str As String = Strings.Right("0" & Hex(Data(2)), 2) & Strings.Right("0" & Hex(Data(3)), 2)
                Select Case str
                    Case "0004"
                        Mv.DataType = CommandType.SetMClist
                    Case "000D"
                        Mv.DataType = CommandType.ClearElec
                    Case "0000"
                        Mv.DataType = CommandType.SetAddr
                    ' Registers &H06–&H0C are the ones SetBB06 writes for Index −1 to 5; an
                    ' unlisted register leaves DataType at 0.
                    Case "0006", "0007", "0008", "0009", "000A", "000B", "000C"
                        Mv.DataType = CommandType.SetBB
                End Select
                Return Mv
            ElseIf Data(1) = 3 Then
                ' Reply length = address + function + byte count + 2 × registers + 2 checksum
                ' bytes, so 105 comes from ReadDataKZ Index 0 (50 registers) and 93 from its other
                ' Index values (44 registers).
                Dim tempBuf As Integer = Data.Length
                ' In this layout register r sits at Data(3 + 2r). Voltages, currents and apparent
                ' powers are unsigned 32-bit values, high byte first.
                If tempBuf = 105 Then
                    Mv.DataType = CommandType.ReadDataKZ
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    ' Worked case: bytes 0, 0, &H56, &H0C give 22028, which divided by 1000 is
                    ' formatted as "22.028".
                    TempStr = Format(((TempDou * Data(3) * &H10000 * &H100) + (TempDou * Data(4) * &H10000) + (TempDou * Data(5) * &H100) + Data(6)) / 1000, "0.000")
                    TempStr = TempStr & ",V," & Mv.GatherTime
                    hsh.Add("A相电压", TempStr)
                    TempStr = Format(((TempDou * Data(7) * &H10000 * &H100) + (TempDou * Data(8) * &H10000) + (TempDou * Data(9) * &H100) + Data(10)) / 1000, "0.000")
                    TempStr = TempStr & ",V," & Mv.GatherTime
                    hsh.Add("B相电压", TempStr)
                    TempStr = Format(((TempDou * Data(11) * &H10000 * &H100) + (TempDou * Data(12) * &H10000) + (TempDou * Data(13) * &H100) + Data(14)) / 1000, "0.000")
                    TempStr = TempStr & ",V," & Mv.GatherTime
                    hsh.Add("C相电压", TempStr)
                    TempStr = Format(((TempDou * Data(15) * &H10000 * &H100) + (TempDou * Data(16) * &H10000) + (TempDou * Data(17) * &H100) + Data(18)) / 1000, "0.000")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("A相电流", TempStr)
                    TempStr = Format(((TempDou * Data(19) * &H10000 * &H100) + (TempDou * Data(20) * &H10000) + (TempDou * Data(21) * &H100) + Data(22)) / 1000, "0.000")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("B相电流", TempStr)
                    TempStr = Format(((TempDou * Data(23) * &H10000 * &H100) + (TempDou * Data(24) * &H10000) + (TempDou * Data(25) * &H100) + Data(26)) / 1000, "0.000")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("C相电流", TempStr)
                    ' Apparent power is stored as a whole number; the Double goes straight into
                    ' the String without scaling.
                    TempStr = (TempDou * Data(27) * &H10000 * &H100) + (TempDou * Data(28) * &H10000) + (TempDou * Data(29) * &H100) + Data(30)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("总视在功率", TempStr)
                    TempStr = (TempDou * Data(31) * &H10000 * &H100) + (TempDou * Data(32) * &H10000) + (TempDou * Data(33) * &H100) + Data(34)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("A相视在功率", TempStr)
                    TempStr = (TempDou * Data(35) * &H10000 * &H100) + (TempDou * Data(36) * &H10000) + (TempDou * Data(37) * &H100) + Data(38)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("B相视在功率", TempStr)
                    TempStr = (TempDou * Data(39) * &H10000 * &H100) + (TempDou * Data(40) * &H10000) + (TempDou * Data(41) * &H100) + Data(42)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("C相视在功率", TempStr)
                    ' Active and reactive powers are handed to LocalData.BMData4 as four separate
                    ' bytes instead of being combined here.
                    TempStr = LocalData.BMData4(Data(43), Data(44), Data(45), Data(46))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("总有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(47), Data(48), Data(49), Data(50))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("A相有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(51), Data(52), Data(53), Data(54))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("B相有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(55), Data(56), Data(57), Data(58))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("C相有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(59), Data(60), Data(61), Data(62))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("总无功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(63), Data(64), Data(65), Data(66))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("A相无功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(67), Data(68), Data(69), Data(70))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("B相无功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(71), Data(72), Data(73), Data(74))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("C相无功功率", TempStr)


                    ' Bytes 75–94 are not read. The four power factors come from 16-bit pairs
                    ' through LocalData.BM, divided by 100, so a result of 98 reads "0.98".
                    TempStr = Format(LocalData.BM(Data(95), Data(96)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("总功率因数", TempStr)
                    TempStr = Format(LocalData.BM(Data(97), Data(98)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("A相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(Data(99), Data(100)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("B相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(Data(101), Data(102)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("C相功率因数", TempStr)
                    Mv.ValueHsh = hsh
                    Mv.DNArr = dnList
                ElseIf tempBuf = 93 Then
                    Mv.DataType = CommandType.ReadDataKZ
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dim base As Integer = 12
                    TempStr = Format(((TempDou * Data(15 - base) * &H10000 * &H100) + (TempDou * Data(16 - base) * &H10000) + (TempDou * Data(17 - base) * &H100) + Data(18 - base)) / 1000, "0.000")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("A相电流", TempStr)
                    TempStr = Format(((TempDou * Data(19 - base) * &H10000 * &H100) + (TempDou * Data(20 - base) * &H10000) + (TempDou * Data(21 - base) * &H100) + Data(22 - base)) / 1000, "0.000")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("B相电流", TempStr)
                    TempStr = Format(((TempDou * Data(23 - base) * &H10000 * &H100) + (TempDou * Data(24 - base) * &H10000) + (TempDou * Data(25 - base) * &H100) + Data(26 - base)) / 1000, "0.000")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("C相电流", TempStr)
                    TempStr = (TempDou * Data(27 - base) * &H10000 * &H100) + (TempDou * Data(28 - base) * &H10000) + (TempDou * Data(29 - base) * &H100) + Data(30 - base)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("总视在功率", TempStr)
                    TempStr = (TempDou * Data(31 - base) * &H10000 * &H100) + (TempDou * Data(32 - base) * &H10000) + (TempDou * Data(33 - base) * &H100) + Data(34 - base)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("A相视在功率", TempStr)
                    TempStr = (TempDou * Data(35 - base) * &H10000 * &H100) + (TempDou * Data(36 - base) * &H10000) + (TempDou * Data(37 - base) * &H100) + Data(38 - base)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("B相视在功率", TempStr)
                    TempStr = (TempDou * Data(39 - base) * &H10000 * &H100) + (TempDou * Data(40 - base) * &H10000) + (TempDou * Data(41 - base) * &H100) + Data(42 - base)
                    TempStr = TempStr & ",VA," & Mv.GatherTime
                    hsh.Add("C相视在功率", TempStr)
                    TempStr = LocalData.BMData4(Data(43 - base), Data(44 - base), Data(45 - base), Data(46 - base))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("总有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(47 - base), Data(48 - base), Data(49 - base), Data(50 - base))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("A相有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(51 - base), Data(52 - base), Data(53 - base), Data(54 - base))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("B相有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(55 - base), Data(56 - base), Data(57 - base), Data(58 - base))
                    TempStr = TempStr & ",W," & Mv.GatherTime
                    hsh.Add("C相有功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(59 - base), Data(60 - base), Data(61 - base), Data(62 - base))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("总无功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(63 - base), Data(64 - base), Data(65 - base), Data(66 - base))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("A相无功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(67 - base), Data(68 - base), Data(69 - base), Data(70 - base))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("B相无功功率", TempStr)
                    TempStr = LocalData.BMData4(Data(71 - base), Data(72 - base), Data(73 - base), Data(74 - base))
                    TempStr = TempStr & ",var," & Mv.GatherTime
                    hsh.Add("C相无功功率", TempStr)


                    ' Power factors sit at Data(83)–Data(90), and the checksum follows at 91–92.
                    TempStr = Format(LocalData.BM(Data(95 - base), Data(96 - base)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("总功率因数", TempStr)
                    TempStr = Format(LocalData.BM(Data(97 - base), Data(98 - base)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("A相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(Data(99 - base), Data(100 - base)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("B相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(Data(101 - base), Data(102 - base)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("C相功率因数", TempStr)

                    Mv.ValueHsh = hsh
                    Mv.DNArr = dnList
                ElseIf tempBuf = 7 Then
                    If LocalData.CommandName.Trim = "读地址" Then
                        LocalData.CommandName = ""
                        Mv.DataType = CommandType.ReadAddr
                        ' Data(4) is the register's low byte; Data(3), the high byte, is ignored,
                        ' which matches SetAddr writing it as 0.
                        Mv.Addr = TempDou * Data(4)
                    Else
                        Mv.DataType = CommandType.ReadZX
                        Dim dz As String = ""
                        ' The byte is split into two hex digits, and each goes through
                        ' LocalData.ZHuanHuan; byte &H3A hands it "3" and "A". CommandName is left
                        ' unchanged in this branch.
                        dz = Strings.Right("00" & Hex(Data(4)), 2)
                        dz = LocalData.ZHuanHuan(Strings.Left(dz, 1)) & LocalData.ZHuanHuan(Strings.Right(dz, 1))
                        Mv.ZXStr = dz
                    End If
                ElseIf tempBuf = 9 Then
                    ' A 9-byte reply is either the serial settings from ReadBTL or the event data
                    ' from ReadEvent. This comparison is exact, without Trim, and this branch does
                    ' not clear CommandName.
                    If LocalData.CommandName = "读波特率" Then
                        Mv.DataType = CommandType.ReadBtl
                        ' Data(4) carries BtlIndex + 2 as SetBTL writes it, so 2 maps back to
                        ' index 0.
                        Mv.BtlIndex = Data(4) - 2
                        ' The data-bits byte minus 5 selects the index in reverse order: byte 8
                        ' gives index 0 and byte 5 gives index 3. Any other byte leaves
                        ' DataBitsIndex at 0.
                        Select Case Data(5) - 5
                            Case 3
                                Mv.DataBitsIndex = 0
                            Case 2
                                Mv.DataBitsIndex = 1
                            Case 1
                                Mv.DataBitsIndex = 2
                            Case 0
                                Mv.DataBitsIndex = 3
                        End Select
                        ' The parity/stop byte is read as two hex digits: &H21 gives "2", parity
                        ' index 1, and "1", stop index 0. Digits other than those listed leave the
                        ' indexes at 0.
                        TempStr = Strings.Right("00" & Hex(Data(6)), 2)
                        If Strings.Left(TempStr, 1) = "1" Then
                            Mv.ParityIndex = 0
                        ElseIf Strings.Left(TempStr, 1) = "2" Then
                            Mv.ParityIndex = 1
                        ElseIf Strings.Left(TempStr, 1) = "4" Then
                            Mv.ParityIndex = 2
                        End If
                        If Strings.Right(TempStr, 1) = "1" Then
                            Mv.StopBitsIndex = 0
                        ElseIf Strings.Right(TempStr, 1) = "2" Then
                            Mv.StopBitsIndex = 1
                        End If
                    Else
                        Mv.DataType = CommandType.ReadEvent
                        TempDou = 1
                        ' The first register is the event count, high byte first: bytes 1 and 2
                        ' give 258.
                        TempDou2 = TempDou * Data(3) * 256 + Data(4)
                        Mv.DDCount = TempDou2
                        Dim dz As String = ""
                        Dim dz1 As String = ""
                        Dim dz2 As String = ""

                        ' The second register's two bytes become four digits through
                        ' LocalData.ZHuanHuan, joined high byte first into WarnStr.
                        dz1 = Strings.Right("00" & Hex(Data(5)), 2)
                        dz1 = LocalData.ZHuanHuan(Strings.Left(dz1, 1)) & LocalData.ZHuanHuan(Strings.Right(dz1, 1))
                        dz2 = Strings.Right("00" & Hex(Data(6)), 2)
                        dz2 = LocalData.ZHuanHuan(Strings.Left(dz2, 1)) & LocalData.ZHuanHuan(Strings.Right(dz2, 1))
                        dz = dz1 & dz2
                        Mv.WarnStr = dz

                    End If
                    ' This early return gives the same result as reaching the Return after the
                    ' length checks.
                    Return Mv
                ElseIf tempBuf = 11 Then
                    ' Each time byte is shown as two hex digits, so &H12 becomes "12"; this
                    ' reverses SetTime's Val("&H" & ...).
                    Mv.DataType = CommandType.ReadTime
                    Mv.Years = Strings.Right("00" & Hex(Data(3)), 2)
                    Mv.Months = Strings.Right("00" & Hex(Data(4)), 2)
                    Mv.Days = Strings.Right("00" & Hex(Data(5)), 2)
                    Mv.Hours = Strings.Right("00" & Hex(Data(6)), 2)
                    Mv.Minutes = Strings.Right("00" & Hex(Data(7)), 2)
                    Mv.Seconds = Strings.Right("00" & Hex(Data(8)), 2)
                ElseIf tempBuf = 19 Then
                    ' Registers 6–12 and &H10–&H16 both give 19-byte replies. "读变比" selects the
                    ' ratio reading and is then cleared; any other name reads the values as UI
                    ' ratings.
                    If LocalData.CommandName.Trim = "读变比" Then
                        LocalData.CommandName = ""
                        Mv.DataType = CommandType.ReadBB
                        ' Each value is a big-endian 16-bit word: bytes 0 and &H0A give 10.
                        ' Assigning the Double to an Integer field is exact for these whole
                        ' numbers.
                        Mv.Ubb = TempDou * Data(3) * 256 + Data(4)
                        Mv.Ibb1 = TempDou * Data(5) * 256 + Data(6)
                        Mv.Ibb2 = TempDou * Data(7) * 256 + Data(8)
                        Mv.Ibb3 = TempDou * Data(9) * 256 + Data(10)
                        Mv.Ibb4 = TempDou * Data(11) * 256 + Data(12)
                        Mv.Ibb5 = TempDou * Data(13) * 256 + Data(14)
                        Mv.Ibb6 = TempDou * Data(15) * 256 + Data(16)
                    Else
                        Mv.DataType = CommandType.ReadUI
                        Mv.U0 = TempDou * Data(3) * 256 + Data(4)
                        Mv.I01 = TempDou * Data(5) * 256 + Data(6)
                        Mv.I02 = TempDou * Data(7) * 256 + Data(8)
                        Mv.I03 = TempDou * Data(9) * 256 + Data(10)
                        Mv.I04 = TempDou * Data(11) * 256 + Data(12)
                        Mv.I05 = TempDou * Data(13) * 256 + Data(14)
                        Mv.I06 = TempDou * Data(15) * 256 + Data(16)
                    End If
                ElseIf tempBuf = 51 Then
                    ' The search reply covers registers 0–22. Data(4) is register 0's low byte,
                    ' the address. Register 6 onward (Data(15)) holds Ubb and Ibb1–Ibb6 as ReadBB
                    ' would. Register &H10 onward (Data(35)) holds U0 and I01–I06 as ReadUI would.
                    Mv.DataType = CommandType.SearchData
                    ' The model string is set here in code, not read from the reply.
                    Mv.ModType = "MIVOTIX-DMSD60"
                    Mv.Addr = Data(4)
                    Mv.Ubb = TempDou * Data(15) * 256 + Data(16)
                    Mv.Ibb1 = TempDou * Data(17) * 256 + Data(18)
                    Mv.I01 = TempDou * Data(37) * 256 + Data(38)
                    Mv.Ibb2 = TempDou * Data(19) * 256 + Data(20)
                    Mv.I02 = TempDou * Data(39) * 256 + Data(40)
                    Mv.Ibb3 = TempDou * Data(21) * 256 + Data(22)
                    Mv.I03 = TempDou * Data(41) * 256 + Data(42)
                    Mv.Ibb4 = TempDou * Data(23) * 256 + Data(24)
                    Mv.I04 = TempDou * Data(43) * 256 + Data(44)
                    Mv.Ibb5 = TempDou * Data(25) * 256 + Data(26)
                    Mv.I05 = TempDou * Data(45) * 256 + Data(46)
                    Mv.Ibb6 = TempDou * Data(27) * 256 + Data(28)
                    Mv.I06 = TempDou * Data(47) * 256 + Data(48)
                    Mv.U0 = TempDou * Data(35) * 256 + Data(36)
                    ' Btl and ModSetting are copied from the shared LocalData settings in effect
                    ' for this exchange, not decoded from the bytes.
                    Mv.Btl = LocalData.P_BTL
                    Mv.ModSetting = LocalData.ComSettings
                ElseIf tempBuf = 25 Then
                    ' Ten registers give 25 bytes for both ReadElecKZ and ReadElec. "读扩展电能"
                    ' selects the labelled extended values; any other name fills only DNArr, as
                    ' ReadSetElec. Neither branch clears the name.
                    If LocalData.CommandName.Trim = "读扩展电能" Then
                        Mv.DataType = CommandType.ReadDNKZ
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Values from LocalData.BMData4 are formatted to four decimals and turned
                        ' back into a Double on assignment to Dn, then divided by 100 and shown
                        ' with two decimals.
                        Dn = Format(LocalData.BMData4(TempDou * Data(3), TempDou * Data(4), TempDou * Data(5), TempDou * Data(6)), "0.0000")
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        TempStr = TempStr & ",kWh," & Mv.GatherTime
                        hsh.Add("组合有功总电能", TempStr)
                        ' Forward and reverse energies are unsigned 32-bit big-endian: bytes 0, 1,
                        ' &H86, &HA0 give 100000, shown as "1000.00".
                        Dn = TempDou * Data(7) * &H10000 * &H100 + TempDou * Data(8) * &H10000 + TempDou * Data(9) * &H100 + TempDou * Data(10)
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        TempStr = TempStr & ",kWh," & Mv.GatherTime
                        hsh.Add("正向有功总电能", TempStr)
                        Dn = TempDou * Data(11) * &H10000 * &H100 + TempDou * Data(12) * &H10000 + TempDou * Data(13) * &H100 + TempDou * Data(14)
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        TempStr = TempStr & ",kWh," & Mv.GatherTime
                        hsh.Add("反向有功总电能", TempStr)
                        Dn = Format(LocalData.BMData4(TempDou * Data(15), TempDou * Data(16), TempDou * Data(17), TempDou * Data(18)), "0.0000")
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        TempStr = TempStr & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功1总电能", TempStr)
                        Dn = Format(LocalData.BMData4(TempDou * Data(19), TempDou * Data(20), TempDou * Data(21), TempDou * Data(22)), "0.0000")
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        TempStr = TempStr & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功2总电能", TempStr)
                        Mv.ValueHsh = hsh
                        Mv.DNArr = dnList
                    Else
                        ' The same five values, in the same order, go into DNArr only, with no
                        ' labels in ValueHsh and no unit text.
                        Mv.DataType = CommandType.ReadSetElec
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dn = Format(LocalData.BMData4(TempDou * Data(3), TempDou * Data(4), TempDou * Data(5), TempDou * Data(6)), "0.0000")
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        Dn = TempDou * Data(7) * &H10000 * &H100 + TempDou * Data(8) * &H10000 + TempDou * Data(9) * &H100 + TempDou * Data(10)
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        Dn = TempDou * Data(11) * &H10000 * &H100 + TempDou * Data(12) * &H10000 + TempDou * Data(13) * &H100 + TempDou * Data(14)
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        Dn = Format(LocalData.BMData4(TempDou * Data(15), TempDou * Data(16), TempDou * Data(17), TempDou * Data(18)), "0.0000")
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        Dn = Format(LocalData.BMData4(TempDou * Data(19), TempDou * Data(20), TempDou * Data(21), TempDou * Data(22)), "0.0000")
                        TempStr = Format(TempDou * Dn / 100, "#0.00")
                        dnList.Add(TempStr)
                        Mv.DNArr = dnList
                    End If
                ElseIf tempBuf = 65 Then
                    ' Three groups of five values, 20 bytes each, start at Data(3), Data(23) and
                    ' Data(43). In each group the second and third values are combined here as
                    ' unsigned numbers; the others go through LocalData.BMData4.
                    Mv.DataType = CommandType.ReadElecSingle
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dn = Format(LocalData.BMData4(TempDou * Data(3), TempDou * Data(4), TempDou * Data(5), TempDou * Data(6)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kwh," & Mv.GatherTime
                    hsh.Add("A相组合有功总电能", TempStr)
                    Dn = TempDou * Data(7) * &H10000 * &H100 + TempDou * Data(8) * &H10000 + TempDou * Data(9) * &H100 + TempDou * Data(10)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("A相正向有功总电能", TempStr)
                    Dn = TempDou * Data(11) * &H10000 * &H100 + TempDou * Data(12) * &H10000 + TempDou * Data(13) * &H100 + TempDou * Data(14)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("A相反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(15), TempDou * Data(16), TempDou * Data(17), TempDou * Data(18)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("A相组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(19), TempDou * Data(20), TempDou * Data(21), TempDou * Data(22)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("A相组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(23), TempDou * Data(24), TempDou * Data(25), TempDou * Data(26)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("B相组合有功总电能", TempStr)
                    Dn = TempDou * Data(27) * &H10000 * &H100 + TempDou * Data(28) * &H10000 + TempDou * Data(29) * &H100 + TempDou * Data(30)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("B相正向有功总电能", TempStr)
                    Dn = TempDou * Data(31) * &H10000 * &H100 + TempDou * Data(32) * &H10000 + TempDou * Data(33) * &H100 + TempDou * Data(34)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("B相反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(35), TempDou * Data(36), TempDou * Data(37), TempDou * Data(38)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("B相组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(39), TempDou * Data(40), TempDou * Data(41), TempDou * Data(42)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("B相组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(43), TempDou * Data(44), TempDou * Data(45), TempDou * Data(46)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("C相组合有功总电能", TempStr)
                    Dn = TempDou * Data(47) * &H10000 * &H100 + TempDou * Data(48) * &H10000 + TempDou * Data(49) * &H100 + TempDou * Data(50)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("C相正向有功总电能", TempStr)
                    Dn = TempDou * Data(51) * &H10000 * &H100 + TempDou * Data(52) * &H10000 + TempDou * Data(53) * &H100 + TempDou * Data(54)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("C相反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(55), TempDou * Data(56), TempDou * Data(57), TempDou * Data(58)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("C相组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(59), TempDou * Data(60), TempDou * Data(61), TempDou * Data(62)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("C相组合无功2总电能", TempStr)
                    Mv.DNArr = dnList
                    Mv.ValueHsh = hsh
                ElseIf tempBuf = 79 Then
                    ' This is the 37-register reply from ReadData with Index 0; its data runs from
                    ' Data(3) to Data(76), with the checksum at 77–78.
                    Mv.DataType = CommandType.ReadDcs
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    ' The status word is kept as four hex digits: bytes &H00 and &H05 read "0005".
                    TempStr = Strings.Right("00" & Hex(Data(3)), 2) & Strings.Right("00" & Hex(Data(4)), 2)
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("电表工作状态", TempStr)
                    TempStr = ""
                    ' The clock bytes are shown as two hex digits each, with a unit character
                    ' after each one, the same digit convention as ReadTime.
                    TempStr = TempStr & Strings.Right("00" & Hex(Data(5)), 2) & "年"
                    TempStr = TempStr & Strings.Right("00" & Hex(Data(6)), 2) & "月"
                    TempStr = TempStr & Strings.Right("00" & Hex(Data(7)), 2) & "日"
                    TempStr = TempStr & Strings.Right("00" & Hex(Data(8)), 2) & "时"
                    TempStr = TempStr & Strings.Right("00" & Hex(Data(9)), 2) & "分"
                    TempStr = TempStr & Strings.Right("00" & Hex(Data(10)), 2) & "秒"
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("当前时间", TempStr)
                    ' Frequency is a 16-bit unsigned value over 100 (5000 gives "50.00"), voltages
                    ' are over 10 (2200 gives "220.0"), and currents and apparent powers are over
                    ' 100.
                    TempStr = Format((TempDou * Data(11) * &H100 + Data(12)) / 100, "0.00")
                    TempStr = TempStr & ",Hz," & Mv.GatherTime
                    hsh.Add("频率", TempStr)
                    TempStr = Format((TempDou * Data(13) * &H100 + Data(14)) / 10, "0.0")
                    TempStr = TempStr & ",V," & Mv.GatherTime
                    hsh.Add("A相电压", TempStr)
                    TempStr = Format((TempDou * Data(15) * &H100 + Data(16)) / 10, "0.0")
                    TempStr = TempStr & ",V," & Mv.GatherTime
                    hsh.Add("B相电压", TempStr)
                    TempStr = Format((TempDou * Data(17) * &H100 + Data(18)) / 10, "0.0")
                    TempStr = TempStr & ",V," & Mv.GatherTime
                    hsh.Add("C相电压", TempStr)
                    TempStr = Format((TempDou * Data(19) * &H100 + Data(20)) / 100, "0.00")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("A相电流", TempStr)
                    TempStr = Format((TempDou * Data(21) * &H100 + Data(22)) / 100, "0.00")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("B相电流", TempStr)
                    TempStr = Format((TempDou * Data(23) * &H100 + Data(24)) / 100, "0.00")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("C相电流", TempStr)
                    TempStr = Format((TempDou * Data(25) * &H100 + Data(26)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("总视在功率", TempStr)
                    TempStr = Format((TempDou * Data(27) * &H100 + Data(28)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("A相视在功率", TempStr)
                    TempStr = Format((TempDou * Data(29) * &H100 + Data(30)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("B相视在功率", TempStr)
                    TempStr = Format((TempDou * Data(31) * &H100 + Data(32)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("C相视在功率", TempStr)
                    ' Active and reactive powers, like the power factors later, go through
                    ' LocalData.BM and are divided by 100.
                    TempStr = Format(LocalData.BM(TempDou * Data(33), TempDou * Data(34)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("总有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(35), TempDou * Data(36)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("A相有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(37), TempDou * Data(38)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("B相有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(39), TempDou * Data(40)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("C相有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(41), TempDou * Data(42)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("总无功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(43), TempDou * Data(44)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("A相无功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(45), TempDou * Data(46)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("B相无功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(47), TempDou * Data(48)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("C相无功功率", TempStr)
                    ' Energies start at Data(49) and follow the same five-value pattern as the
                    ' 25-byte reply.
                    Dn = Format(LocalData.BMData4(TempDou * Data(49), TempDou * Data(50), TempDou * Data(51), TempDou * Data(52)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("组合有功总电能", TempStr)
                    Dn = TempDou * Data(53) * &H10000 * &H100 + TempDou * Data(54) * &H10000 + TempDou * Data(55) * &H100 + TempDou * Data(56)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("正向有功总电能", TempStr)
                    Dn = TempDou * Data(57) * &H10000 * &H100 + TempDou * Data(58) * &H10000 + TempDou * Data(59) * &H100 + TempDou * Data(60)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(61), TempDou * Data(62), TempDou * Data(63), TempDou * Data(64)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(65), TempDou * Data(66), TempDou * Data(67), TempDou * Data(68)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("组合无功2总电能", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(69), TempDou * Data(70)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("总功率因数", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(71), TempDou * Data(72)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("A相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(73), TempDou * Data(74)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("B相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(75), TempDou * Data(76)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("C相功率因数", TempStr)
                    Mv.ValueHsh = hsh
                    Mv.DNArr = dnList

                ElseIf tempBuf = 63 Then
                    ' The 29-register reply from ReadData with Index above 0 is the 37-register
                    ' layout without status, clock, frequency and voltages (16 bytes). Each
                    ' reading therefore sits 16 bytes earlier: current A is at Data(3) instead of
                    ' Data(19). It is reported with the same ReadDcs type.
                    Mv.DataType = CommandType.ReadDcs
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    TempStr = Format((TempDou * Data(3) * &H100 + Data(4)) / 100, "0.00")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("A相电流", TempStr)
                    TempStr = Format((TempDou * Data(5) * &H100 + Data(6)) / 100, "0.00")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("B相电流", TempStr)
                    TempStr = Format((TempDou * Data(7) * &H100 + Data(8)) / 100, "0.00")
                    TempStr = TempStr & ",A," & Mv.GatherTime
                    hsh.Add("C相电流", TempStr)
                    TempStr = Format((TempDou * Data(9) * &H100 + Data(10)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("总视在功率", TempStr)
                    TempStr = Format((TempDou * Data(11) * &H100 + Data(12)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("A相视在功率", TempStr)
                    TempStr = Format((TempDou * Data(13) * &H100 + Data(14)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("B相视在功率", TempStr)
                    TempStr = Format((TempDou * Data(15) * &H100 + Data(16)) / 100, "0.00")
                    TempStr = TempStr & ",kVA," & Mv.GatherTime
                    hsh.Add("C相视在功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(17), TempDou * Data(18)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("总有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(19), TempDou * Data(20)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("A相有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(21), TempDou * Data(22)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("B相有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(23), TempDou * Data(24)) / 100, "0.00")
                    TempStr = TempStr & ",kW," & Mv.GatherTime
                    hsh.Add("C相有功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(25), TempDou * Data(26)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("总无功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(27), TempDou * Data(28)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("A相无功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(29), TempDou * Data(30)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("B相无功功率", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(31), TempDou * Data(32)) / 100, "0.00")
                    TempStr = TempStr & ",kvar," & Mv.GatherTime
                    hsh.Add("C相无功功率", TempStr)
                    ' Energies occupy Data(33)–Data(52) and power factors Data(53)–Data(60).
                    Dn = Format(LocalData.BMData4(TempDou * Data(33), TempDou * Data(34), TempDou * Data(35), TempDou * Data(36)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("组合有功总电能", TempStr)
                    Dn = TempDou * Data(37) * &H10000 * &H100 + TempDou * Data(38) * &H10000 + TempDou * Data(39) * &H100 + TempDou * Data(40)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("正向有功总电能", TempStr)
                    Dn = TempDou * Data(41) * &H10000 * &H100 + TempDou * Data(42) * &H10000 + TempDou * Data(43) * &H100 + TempDou * Data(44)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(45), TempDou * Data(46), TempDou * Data(47), TempDou * Data(48)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(49), TempDou * Data(50), TempDou * Data(51), TempDou * Data(52)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("组合无功2总电能", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(53), TempDou * Data(54)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("总功率因数", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(55), TempDou * Data(56)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("A相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(57), TempDou * Data(58)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("B相功率因数", TempStr)
                    TempStr = Format(LocalData.BM(TempDou * Data(59), TempDou * Data(60)) / 100, "0.00")
                    TempStr = TempStr & ",," & Mv.GatherTime
                    hsh.Add("C相功率因数", TempStr)

                    Mv.ValueHsh = hsh
                    Mv.DNArr = dnList
                ElseIf tempBuf = 127 Then
                    ' Day and month records have the same 127-byte length. Only "日冻结数据" selects
                    ' the day type and is then cleared; every other name gives the month type.
                    If LocalData.CommandName.Trim = "日冻结数据" Then
                        LocalData.CommandName = ""
                        Mv.DataType = CommandType.ReadColdDataDay
                        TempStr = ""
                        ' Year and month come from Data(3) and Data(4) as two-digit hex text, the
                        ' same convention as the clock bytes.
                        TempStr = TempStr & Strings.Right("00" & Hex(Data(3)), 2) & "年"
                        TempStr = TempStr & Strings.Right("00" & Hex(Data(4)), 2) & "月"
                        Mv.ColdTimeDay = TempStr

                    Else
                        Mv.DataType = CommandType.ReadColdDataMonth
                        TempStr = ""
                        TempStr = TempStr & Strings.Right("00" & Hex(Data(3)), 2) & "年"
                        TempStr = TempStr & Strings.Right("00" & Hex(Data(4)), 2) & "月"
                        Mv.ColdTimeMonth = TempStr
                    End If
                    ' After the header, six channels of five energy values follow, 20 bytes per
                    ' channel, at Data(5), Data(25), Data(45), Data(65), Data(85) and Data(105),
                    ' ending at Data(124) before the checksum.
                    Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    Dn = Format(LocalData.BMData4(TempDou * Data(5), TempDou * Data(6), TempDou * Data(7), TempDou * Data(8)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第1路组合有功总电能", TempStr)
                    Dn = TempDou * Data(9) * &H10000 * &H100 + TempDou * Data(10) * &H10000 + TempDou * Data(11) * &H100 + TempDou * Data(12)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第1路正向有功总电能", TempStr)
                    Dn = TempDou * Data(13) * &H10000 * &H100 + TempDou * Data(14) * &H10000 + TempDou * Data(15) * &H100 + TempDou * Data(16)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第1路反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(17), TempDou * Data(18), TempDou * Data(19), TempDou * Data(20)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第1路组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(21), TempDou * Data(22), TempDou * Data(23), TempDou * Data(24)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第1路组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(25), TempDou * Data(26), TempDou * Data(27), TempDou * Data(28)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第2路组合有功总电能", TempStr)
                    Dn = TempDou * Data(29) * &H10000 * &H100 + TempDou * Data(30) * &H10000 + TempDou * Data(31) * &H100 + TempDou * Data(32)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第2路正向有功总电能", TempStr)
                    Dn = TempDou * Data(33) * &H10000 * &H100 + TempDou * Data(34) * &H10000 + TempDou * Data(35) * &H100 + TempDou * Data(36)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第2路反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(37), TempDou * Data(38), TempDou * Data(39), TempDou * Data(40)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第2路组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(41), TempDou * Data(42), TempDou * Data(43), TempDou * Data(44)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第2路组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(45), TempDou * Data(46), TempDou * Data(47), TempDou * Data(48)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第3路组合有功总电能", TempStr)
                    Dn = TempDou * Data(49) * &H10000 * &H100 + TempDou * Data(50) * &H10000 + TempDou * Data(51) * &H100 + TempDou * Data(52)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第3路正向有功总电能", TempStr)
                    Dn = TempDou * Data(53) * &H10000 * &H100 + TempDou * Data(54) * &H10000 + TempDou * Data(55) * &H100 + TempDou * Data(56)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第3路反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(57), TempDou * Data(58), TempDou * Data(59), TempDou * Data(60)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第3路组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(61), TempDou * Data(62), TempDou * Data(63), TempDou * Data(64)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第3路组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(65), TempDou * Data(66), TempDou * Data(67), TempDou * Data(68)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第4路组合有功总电能", TempStr)
                    Dn = TempDou * Data(69) * &H10000 * &H100 + TempDou * Data(70) * &H10000 + TempDou * Data(71) * &H100 + TempDou * Data(72)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第4路正向有功总电能", TempStr)
                    Dn = TempDou * Data(73) * &H10000 * &H100 + TempDou * Data(74) * &H10000 + TempDou * Data(75) * &H100 + TempDou * Data(76)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第4路反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(77), TempDou * Data(78), TempDou * Data(79), TempDou * Data(80)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第4路组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(81), TempDou * Data(82), TempDou * Data(83), TempDou * Data(84)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第4路组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(85), TempDou * Data(86), TempDou * Data(87), TempDou * Data(88)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第5路组合有功总电能", TempStr)
                    Dn = TempDou * Data(89) * &H10000 * &H100 + TempDou * Data(90) * &H10000 + TempDou * Data(91) * &H100 + TempDou * Data(92)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第5路正向有功总电能", TempStr)
                    Dn = TempDou * Data(93) * &H10000 * &H100 + TempDou * Data(94) * &H10000 + TempDou * Data(95) * &H100 + TempDou * Data(96)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第5路反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(97), TempDou * Data(98), TempDou * Data(99), TempDou * Data(100)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第5路组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(101), TempDou * Data(102), TempDou * Data(103), TempDou * Data(104)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第5路组合无功2总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(105), TempDou * Data(106), TempDou * Data(107), TempDou * Data(108)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第6路组合有功总电能", TempStr)
                    Dn = TempDou * Data(109) * &H10000 * &H100 + TempDou * Data(110) * &H10000 + TempDou * Data(111) * &H100 + TempDou * Data(112)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第6路正向有功总电能", TempStr)
                    Dn = TempDou * Data(113) * &H10000 * &H100 + TempDou * Data(114) * &H10000 + TempDou * Data(115) * &H100 + TempDou * Data(116)
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kWh," & Mv.GatherTime
                    hsh.Add("第6路反向有功总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(117), TempDou * Data(118), TempDou * Data(119), TempDou * Data(120)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第6路组合无功1总电能", TempStr)
                    Dn = Format(LocalData.BMData4(TempDou * Data(121), TempDou * Data(122), TempDou * Data(123), TempDou * Data(124)), "0.0000")
                    TempStr = Format(TempDou * Dn / 100, "#0.00")
                    dnList.Add(TempStr)
                    TempStr = TempStr & ",kvarh," & Mv.GatherTime
                    hsh.Add("第6路组合无功2总电能", TempStr)
                    Mv.DNArr = dnList
                    Mv.ValueHsh = hsh

                End If
                Return Mv
            ElseIf Data(1) = 16 Then
                ' A function-16 echo repeats the starting register, and the same padding as on the
                ' function-6 path builds the four-digit key.
                Dim str As String = Strings.Right("0" & Hex(Data(2)), 2) & Strings.Right("0" & Hex(Data(3)), 2)
                Select Case str
                    Case "0000"
                        Mv.DataType = CommandType.SetAddr
                    Case "0006"
                        Mv.DataType = CommandType.SetBB
                    ' Register 4 is written by both SetBTL and SetBTL06; only the name "单独设置波特率"
                    ' reports it as SetMClist.
                    Case "0004"
                        If LocalData.CommandName.Trim = "单独设置波特率" Then
                            Mv.DataType = CommandType.SetMClist
                        Else
                            Mv.DataType = CommandType.SetBTL
                        End If
                    Case "0001"
                        Mv.DataType = CommandType.SetTime
                    Case "0010"
                        Mv.DataType = CommandType.SetUI
                    ' These six keys are 4119 + 29 × k for k from 0 to 5, the start registers
                    ' SetElecSingle uses for Index 1 to 6: 4119 = &H1017, 4148 = &H1034, and so on
                    ' up to 4264 = &H10A8.
                    Case "1017", "1034", "1051", "106E", "108B", "10A8"
                        Mv.DataType = CommandType.setElec
                    Case "000D"
                        Mv.DataType = CommandType.ClearElec
                    Case "0098"
                        Mv.DataType = CommandType.SetZX
                End Select
                ' An unlisted register leaves DataType at 0, but the ModuleValue is still
                ' returned.
                Return Mv
            Else
                ' Any function code other than 3, 6 and 16 gives Nothing, as does a frame that
                ' LocalData.JudgeCheck rejects.
                Return Nothing
            End If
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Carries both the settings passed to the Set builders and the results DealData decodes.
    ''' DealData creates one per call and fills only the fields that belong to its DataType.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long '数据长度
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer '地址
        Public U0 As Integer '电压额定
        Public Ubb As Integer '电压变比
        Public I01 As Integer '1电流额定
        Public Ibb1 As Integer '1电流变比
        ''' <summary>
        ''' Channels 2–6 default to rating 5 and ratio 1, so a ModuleValue sent to SetUI or SetBB
        ''' without setting them still writes 5 and 1 for those channels; U0, Ubb, I01 and Ibb1
        ''' start at 0.
        ''' </summary>
        Public I02 As Integer = 5 '2电流额定
        Public Ibb2 As Integer = 1 '2电流变比
        Public I03 As Integer = 5 '3电流额定
        Public Ibb3 As Integer = 1 '3电流变比
        Public I04 As Integer = 5 '4电流额定
        Public Ibb4 As Integer = 1 '4电流变比
        Public I05 As Integer = 5 '5电流额定
        Public Ibb5 As Integer = 1 '5电流变比
        Public I06 As Integer = 5 '6电流额定
        Public Ibb6 As Integer = 1 '6电流变比
        ''' <summary>
        ''' BB is the single value SetBB06 writes.
        ''' </summary>
        Public BB As Integer
        Public Btl As String
        Public Version As String '版本信息
        Public Verfy As String '校验和
        Public ModType As String = "" '型号
        ''' <summary>
        ''' DataType starts at 0, which no CommandType member uses, and stays 0 when DealData finds
        ''' no matching case.
        ''' </summary>
        Public DataType As CommandType '数据类型
        Public GatherTime As String '采集时间
        ''' <summary>
        ''' Maps a label to "value,unit,time" text; DealData replaces this dictionary with its own
        ''' in the reading branches.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        ''' <summary>
        ''' SetBTL sends BtlIndex + 2 and DataBitsIndex as they are, and packs ParityIndex 0–2 and
        ''' StopBitsIndex 0–1 into one hex byte.
        ''' </summary>
        Public BtlIndex As Integer '波特率
        Public ParityIndex As Integer '校验 
        Public DataBitsIndex As Integer '数据位
        Public StopBitsIndex As Integer '停止位
        Public UpdateDataTime As Integer '更新时间补偿
        ''' <summary>
        ''' Input text for SetZX and output of DealData's ReadZX branch.
        ''' </summary>
        Public ZXStr As String
        Public Pwd As String
        ''' <summary>
        ''' Energy values as formatted text, in reply order.
        ''' </summary>
        Public DNArr As New ArrayList
        ''' <summary>
        ''' Date and time parts as two-digit strings; SetTime reads each one as hex, so "12" means
        ''' the byte &amp;H12.
        ''' </summary>
        Public Years As String
        Public Months As String
        Public Days As String
        Public Weeks As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String
        ''' <summary>
        ''' DDCount and WarnStr are filled only by DealData's ReadEvent branch.
        ''' </summary>
        Public DDCount As Integer
        Public WarnStr As String
        ''' <summary>
        ''' The values SetElecSingle packs, eight hex digits per entry through LocalData.Qhex; only
        ''' the first five entries are sent.
        ''' </summary>
        Public SetElec As New ArrayList
        ''' <summary>
        ''' ColdTimeDay or ColdTimeMonth receives the year-month header of a frozen record,
        ''' depending on which type DealData chose.
        ''' </summary>
        Public ColdTimeDay As String
        Public ColdTimeMonth As String


    End Class

    ''' <summary>
    ''' Numeric kinds of decoded reply. The values 3, 4 and 6 are not used, and 0 is not a member,
    ''' so a ModuleValue that DealData could not classify keeps 0.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1 '搜索表号
        ReadDcs = 2
        setElec = 5
        ReadAddr = 7
        SetAddr = 8
        ReadBtl = 9
        SetBTL = 10
        ReadTime = 11
        SetTime = 12
        ReadZX = 13
        SetZX = 14
        ReadUI = 15
        SetUI = 16
        ReadMClist = 17
        SetMClist = 18
        ReadColdDataDay = 19
        ReadColdDataMonth = 20
        ReadEvent = 21
        ReadElecSingle = 22
        ReadBB = 23
        SetBB = 24
        ReadSetElec = 25
        ClearElec = 26
        ReadDataKZ = 27 ' 数据扩展
        ReadDNKZ = 28 '电能扩展
    End Enum

End Class
