''' <summary>
''' Builds request frames for a metering module and turns its replies into ModuleValue records. Each
''' read request is an address byte, a function byte, a two-byte start and a two-byte word count,
''' and writes add a byte count and payload; a 16-bit checksum is then appended low byte first,
''' either inline from CRC or by handing the frame to AddCrc. DealData is the single entry point for
''' replies: once JudgeCheck accepts a frame, it branches on the function byte and, for reads, on
''' the reply length, which equals 5 plus twice the requested word count. Where two reads produce
''' the same length, the shared CommandName text picks the layout, so it must be set before
''' decoding, and several branches clear it afterwards. The length-29, 49 and 51 layouts scale raw
''' counts by the U0, I0, Ubb and Ibb passed in, and the limit writers invert those formulas using
''' the same values held in a ModuleValue.
''' </summary>
Public Class LCDGDTSDZIGBEEDriver

    ''' <summary>
    ''' Requests 6 words from start 0 at the module Addr; the 17-byte reply (5 + 2 × 6) is read by
    ''' DealData's length-17 case as a search result. Addr must lie within 0-255, since larger
    ''' values cannot be stored into Arr(0).
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Bytes are address, function 3, start high and low, then count high and low; counts are
        ' in two-byte words, as the reply lengths expected in DealData show.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H0
        Arr(4) = &H0
        Arr(5) = &H6
        ' The checksum is computed over the six request bytes only; the array is widened
        ' afterwards, so the two trailing slots are not part of the sum.
        Dim Value As Long = CRC(Arr)
        ' Hex digits are left-padded to four and cut to the last four, so the value is treated as
        ' 16 bits: &H1A2B gives "1A2B", byte1 = &H1A and byte0 = &H2B.
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ' ReDim Preserve keeps bytes 0-5 and adds two; the low checksum byte goes first, so &H1A2B
        ' ends the frame as 2B 1A.
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        SearchSingleCmd = Arr
    End Function

    ''' <summary>
    ''' Asks for &amp;H17 = 23 words from &amp;H40; the reply of 5 + 46 = 51 bytes is decoded by
    ''' DealData's length-51 case, which needs the module's U0, I0, Ubb and Ibb as arguments to
    ''' scale it.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H40
        Arr(4) = &H0
        Arr(5) = &H17
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadData = Arr
    End Function

    ''' <summary>
    ''' Asks for 12 words from &amp;H0C; the 29-byte reply has the same length as ReadElecSJYG's,
    ''' and DealData treats it as this read only while CommandName is empty. No return type is
    ''' declared, so the byte array comes back as Object.
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HC
        Arr(4) = &H0
        Arr(5) = &HC
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadElec = Arr
    End Function

    ''' <summary>
    ''' &amp;H26 = 38 words from &amp;H6C give an 81-byte reply, decoded by the length-81 case;
    ''' those values need only fixed divisors, not U0 or I0.
    ''' </summary>
    Public Function ReadDataSJ(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H6C
        Arr(4) = &H0
        Arr(5) = &H26
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadDataSJ = Arr
    End Function

    ''' <summary>
    ''' Reads one 10-word block at &amp;HA0 + 10 × Index: Index 0 to 4 give starts &amp;HA0,
    ''' &amp;HAA, &amp;HB4, &amp;HBE and &amp;HC8, the same starts SetDN writes and DealData's 108
    ''' branch recognises. Every such reply is 25 bytes, so DealData relies on CommandName to know
    ''' which block it holds.
    ''' </summary>
    Public Function ReadElecSJ(ByVal Addr As Integer, ByVal Index As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        ' An Index above 9 pushes the sum past 255 (Index 10 gives 260), which cannot be stored in
        ' a byte.
        Arr(3) = &HA0 + 10 * Index
        Arr(4) = &H0
        Arr(5) = &HA
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadElecSJ = Arr
    End Function

    ''' <summary>
    ''' 8 words at &amp;HD2 give a 21-byte reply, the same length as ReadPara's, so DealData decodes
    ''' it here only when CommandName holds the four-quadrant label.
    ''' </summary>
    Public Function ReadElecSJ4xx(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HD2
        Arr(4) = &H0
        Arr(5) = &H8
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadElecSJ4xx = Arr
    End Function

    ''' <summary>
    ''' 4 words at &amp;HDA give a 13-byte reply; DealData's length-13 case decodes two unsigned
    ''' totals from it without checking CommandName.
    ''' </summary>
    Public Function ReadElecSJWG(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HDA
        Arr(4) = &H0
        Arr(5) = &H4
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadElecSJWG = Arr
    End Function

    ''' <summary>
    ''' 12 words at &amp;HDE give 29 bytes, the same length as ReadElec's reply; DealData uses this
    ''' layout only when CommandName holds the single-phase active label.
    ''' </summary>
    Public Function ReadElecSJYG(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HDE
        Arr(4) = &H0
        Arr(5) = &HC
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadElecSJYG = Arr
    End Function

    ''' <summary>
    ''' One bulk read of &amp;H4A = 74 words from &amp;HA0 ends at &amp;HEA, exactly covering the
    ''' five indexed blocks (50 words), the &amp;HD2 block (8), the &amp;HDA block (4) and the
    ''' &amp;HDE block (12); the 153-byte reply is split in that same order by the length-153 case.
    ''' </summary>
    Public Function ReadElecSJ(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &HA0
        Arr(4) = &H0
        Arr(5) = &H4A
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadElecSJ = Arr
    End Function

    ''' <summary>
    ''' 8 words from start 3 yield 21 bytes; with CommandName set to the parameter label, DealData
    ''' reads them back into the fields that SetPara writes to the same start.
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer)
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H3
        Arr(4) = &H0
        Arr(5) = &H8
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(7)
        Arr(6) = byte0
        Arr(7) = byte1
        ReadPara = Arr
    End Function


    ''' <summary>
    ''' Writes 8 words (16 data bytes, Arr(7) to Arr(22)) starting at 3, the block ReadPara reads;
    ''' Arr(7 + k) lines up with reply byte Data(3 + k), so each field here is the inverse of the
    ''' parameter decode in DealData's length-21 case. No return type is declared, so the result is
    ''' returned as Object.
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue)
        Dim Arr(22) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H3
        Arr(4) = &H0
        Arr(5) = &H8
        Arr(6) = &H10
        Arr(7) = Mv.Addr
        ' Byte 8's high hex digit is built from the two low bits of VerfyIndex followed by two
        ' zero bits, and its low digit is BtlIndex + 3; for VerfyIndex 2 and BtlIndex 1 the text
        ' is the digit BCDToHex gives for "1000" followed by "4", and DealData reads the bits "10"
        ' and "0100" back as 2 and 1.
        Dim Str As String = Right(Bin(Mv.VerfyIndex, ""), 2) & "00"
        Str = BCDToHex(Str)
        ' Conversion.Str puts a leading space before a positive number, which Trim removes before
        ' the digit is appended.
        Str = Str & Trim(Conversion.Str(Mv.BtlIndex + 3))
        Arr(8) = Val("&H" & Str & "&")
        ' Integer division and Mod split a value into big-endian bytes: Ubb 300 gives 1 and 44.
        ' Values above 65535 make the high byte too large to store.
        Arr(9) = Val(Mv.Ubb) \ 256
        Arr(10) = Val(Mv.Ubb) Mod 256
        Arr(11) = Val(Mv.Ibb) \ 256
        Arr(12) = Val(Mv.Ibb) Mod 256
        ' Direction flags are assembled right to left: A is the last character, B the one before
        ' it, C before that, and a leading "0" makes four characters; a True flag writes "0".
        ' DealData checks characters 4, 3 and 2 of the same nibble for A, B and C.
        Str = ""
        If Mv.IAfx Then
            Str = Str & "0"
        Else
            Str = Str & "1"
        End If
        If Mv.IBfx Then
            Str = "0" & Str
        Else
            Str = "1" & Str
        End If
        If Mv.ICfx Then
            Str = "0" & Str
        Else
            Str = "1" & Str
        End If
        Str = "0" & Str
        Str = BCDToHex(Str)
        ' Arr(13) is a fixed &H32, and Arr(14)'s high digit is always zero because the flag string
        ' supplies only one hex digit. Arr(15) is never assigned and goes out as zero.
        Arr(13) = &H32
        Arr(14) = Val("&H" & Str & "&")

        Str = ""
        ' ZXStr is expected to hold six bit characters; two leading zeros make eight, split into
        ' two four-character groups for the high and low digits. DealData drops those top two bits
        ' again when it rebuilds ZXStr from reply byte 12.
        Str = "00" & Mv.ZXStr
        Str = BCDToHex(Left(Str, 4)) & BCDToHex(Right(Str, 4))
        Arr(16) = Val("&H" & Str & "&")
        Arr(17) = Val(Mv.MCData) \ 256
        Arr(18) = Val(Mv.MCData) Mod 256
        ' PANID and SC are hexadecimal text, so "&h" is put in front before Val; a PANID of "1A2B"
        ' becomes bytes &H1A and &H2B.
        Arr(19) = Val("&h" & Mv.PANID) \ 256
        Arr(20) = Val("&h" & Mv.PANID) Mod 256
        Arr(21) = Val("&h" & Mv.SC) \ 256
        Arr(22) = Val("&h" & Mv.SC) Mod 256
        ' As in the read requests, the checksum covers all 23 payload bytes before two slots are
        ' added for it.
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ReDim Preserve Arr(24)
        Arr(23) = byte0
        Arr(24) = byte1
        SetPara = Arr
    End Function
    ''' <summary>
    ''' Builds a write frame for one energy block chosen by Index, filled from Mv.ValueHsh in
    ''' dictionary order, four bytes per value. Unlike the other frames it starts with three fixed
    ''' bytes before the address, so the function byte sits at Arr(4) and the start at
    ''' Arr(6)-Arr(7). The dictionary must hold exactly as many entries as the block's byte count
    ''' divided by four: 5 for Index 0-4, 4 for Index 5, 2 for Index 6 and 6 for Index 7, or the
    ''' declared byte count and the payload disagree.
    ''' </summary>
    Public Function SetDN(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer)
        Dim Hsh As Dictionary(Of String, String) = Mv.ValueHsh
        ' Ten header bytes (0 to 9) plus four per value; with 5 values the array has 30 bytes
        ' before the checksum.
        Dim Arr(Hsh.Count * 4 - 1 + 10) As Byte
        Arr(0) = &H44
        Arr(1) = &H4C
        Arr(2) = &H53

        Arr(3) = Addr

        Arr(4) = &H10
        Arr(5) = &H0
        ' Each branch sets start, word count and byte count, the byte count always being twice the
        ' words: the indexed blocks use 10 words and 20 bytes, &HD2 uses 8 and 16, &HDA 4 and 8,
        ' &HDE 12 and 24. An Index outside 0-7 leaves bytes 6-9 at zero.
        If Index >= 0 And Index <= 4 Then
            Arr(6) = &HA0 + 10 * Index
            Arr(7) = &H0
            Arr(8) = &HA
            Arr(9) = &H14
        ElseIf Index = 5 Then
            Arr(6) = &HD2
            Arr(7) = &H0
            Arr(8) = &H8
            Arr(9) = &H10
        ElseIf Index = 6 Then
            Arr(6) = &HDA
            Arr(7) = &H0
            Arr(8) = &H4
            Arr(9) = &H8
        ElseIf Index = 7 Then
            Arr(6) = &HDE
            Arr(7) = &H0
            Arr(8) = &HC
            Arr(9) = &H18
        End If
        Dim numValue(Hsh.Count - 1) As Double
        Dim str As String = ""
        Dim dn(Hsh.Count * 4 - 1) As Object
        For i As Integer = 0 To Hsh.Count - 1
            ' Negative values under keys with the combined prefix are encoded by FBMDATA4; values
            ' under other keys lose their sign. Non-negative values are scaled by 100, so "12.34"
            ' becomes 1234, matching the division by 100 that DealData applies when reading these
            ' blocks.
            If Left(Hsh.Keys(i).ToString.Trim, 2) = "组合" Then
                If Val(Hsh.Values(i)) < 0 Then
                    numValue(i) = Math.Abs(CDbl(Hsh.Values(i)) * 100)
                    numValue(i) = FBMDATA4(Hsh.Values(i))
                Else
                    numValue(i) = CDbl(Hsh.Values(i)) * 100
                End If
            Else
                numValue(i) = Math.Abs(CDbl(Hsh.Values(i)) * 100)
            End If
            ' Each value contributes exactly eight characters after left-padding, which the next
            ' loop reads as four hex pairs; if Qhex yields "4D2" for 1234, the text is "000004D2"
            ' and the bytes are 00 00 04 D2.
            str = str & Right("00000000" & Qhex(numValue(i)), 8)

        Next
        For i As Integer = 0 To Hsh.Count * 4 - 1
            ' Character pair i starts at position 2i + 1; the "&H" prefix makes the later
            ' assignment to a Byte read the pair as hexadecimal.
            dn(i) = "&H" & Mid(str, 2 * i + 1, 2)
        Next

        For i As Integer = 0 To UBound(dn)
            ' Payload bytes start at index 10, directly after the byte count.
            Arr(10 + i) = dn(i)
        Next
        ' The checksum covers the three leading fixed bytes as well as the address, header and
        ' payload.
        Dim Value As Long = CRC(Arr)
        Dim s As String = Right("0000" & Hex(Value), 4)
        Dim byte1 As Byte = Val("&H" & s.Substring(0, 2))
        Dim byte0 As Byte = Val("&H" & s.Substring(2, 2))
        ' Widens the upper bound to Count × 4 + 11; the two new slots at Count × 4 + 10 and Count
        ' × 4 + 11 hold the checksum, low byte first.
        ReDim Preserve Arr(Hsh.Count * 4 - 1 + 12)
        Arr(Hsh.Count * 4 - 1 + 11) = byte0
        Arr(Hsh.Count * 4 - 1 + 12) = byte1
        SetDN = Arr
    End Function


    ''' <summary>
    ''' Extracts two switch states from the first data byte of a function-1 reply. Data(3) is
    ''' written as two hex digits, each digit goes through ZHuanHuan, and the last two characters of
    ''' the combined result are taken in reverse, so the final character becomes element 0 and the
    ''' one before it element 1. Val turns each character into a number.
    ''' </summary>
    Private Function DealReadSwitch(ByVal Data() As Byte) As Byte()
        Dim i As Integer = 2
        Dim N0 As Integer
        Dim cout As Long
        Dim N As Integer = 6
        Dim strValue As String = ""
        Dim StrQHex As String = ""
        Dim intDN(1) As Byte
        cout = UBound(Data) + 1
        If cout < N Then
        End If
        strValue = Right("0" & Hex(Data(3)), 2)
        StrQHex = ZHuanHuan(Left(strValue, 1)) & ZHuanHuan(Right(strValue, 1))
        cout = Len(StrQHex)
        ' cout now holds the string length, so Mid(StrQHex, cout - N0, 1) walks backwards from the
        ' last character.
        For N0 = 0 To i - 1
            intDN(N0) = Val(Mid(StrQHex, cout - N0, 1))
        Next
        Return intDN
    End Function

    ''' <summary>
    ''' Decodes one reply frame into a new ModuleValue. A frame that JudgeCheck rejects reaches the
    ''' end without a Return and yields Nothing, and so does an accepted frame with an unhandled
    ''' function byte. Reads are told apart by Data.Length; a length without a case, or a
    ''' CommandName no branch accepts, returns a ModuleValue whose DataType is still 0. The U0, I0,
    ''' Ubb and Ibb arguments are used only by the length-29, 49 and 51 layouts.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim Mv As New ModuleValue
        Dim hsh As New Dictionary(Of String, String)
        ' ResDouble stays 1; multiplying by it first makes each expression Double, so sums like
        ' Data(3) × 16777216 cannot overflow Integer, where 200 × 16777216 on its own would
        ' already exceed that range.
        Dim ResDouble As Double = 1
        Dim temp As Double = 0
        Dim Un, [In], PHz As Double
        Dim Str As String = ""
        ' dta collects each value's bare formatted number for Mv.DNArr, while hsh stores the same
        ' number as "value,unit,timestamp" text keyed by label.
        Dim dta As New ArrayList
        ResDouble = 1
        If JudgeCheck(Data) Then    '检验校验
            ' Byte 1 is compared with the function bytes the request methods send: 1 from
            ' ReadYaoXin with index 0, 5 from SetSwitchState, 3 from the reads, &H10 from the
            ' writes.
            If Data(1) = 1 Then 'AskReadYaoXinOut 1 开关量输出部分
                Mv.DataType = CommandType.ReadYaoXinOut
                ' ReadYaoXin with index 1 sends function 2, which none of these branches accepts,
                ' so its reply comes back as Nothing.
                Mv.ArrSwitchState = DealReadSwitch(Data)
                Return Mv
            ElseIf Data(1) = 5 Then '开关量输出控制
                Mv.DataType = CommandType.SetSwitchState
                Return Mv
            ElseIf Data(1) = 3 Then
                ' Each length case equals 5 plus twice the word count of one read: 11 for 3 words,
                ' 13 for 4, 17 for 6, 21 for 8, 25 for 10, 29 for 12, 49 for 22, 51 for 23, 81 for
                ' 38 and 153 for 74.
                Select Case Data.Length
                    Case 11
                        ' Both switch-state reads request 3 words and return 11 bytes, so only
                        ' CommandName tells them apart; the two branches decode identically and
                        ' differ only in DataType.
                        If CommandName = "读取开关量输出0" Then
                            Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSwitchState0
                            ' Bin's text for the byte, cut to eight characters, is read by
                            ' position in the same order SetSwitchState0 builds it: character 1 is
                            ' DpType, 3 is Yxkzsn, and 6 to 8 are switches 0 to 2.
                            Str = Right(Bin(Data(3), ""), 8)
                            If Val(Mid(Str, 1, 1)) = "1" Then
                                Mv.DpType = True
                            Else
                                Mv.DpType = False
                            End If
                            If Mid(Str, 3, 1) = "1" Then
                                Mv.Yxkzsn = True
                            Else
                                Mv.Yxkzsn = False
                            End If
                            For i As Integer = 0 To 2
                                If Val(Mid(Str, 6 + i, 1)) = 1 Then
                                    Mv.IsAllowParaSwitch(i) = True
                                Else
                                    Mv.IsAllowParaSwitch(i) = False
                                End If
                            Next
                            ' The second byte's eight characters fill switches 3 to 10, so all 11
                            ' slots of IsAllowParaSwitch are assigned.
                            Str = Right(Bin(Data(4), ""), 8)
                            For i As Integer = 1 To 8
                                If Val(Mid(Str, i, 1)) = 1 Then
                                    Mv.IsAllowParaSwitch(i + 2) = True
                                Else
                                    Mv.IsAllowParaSwitch(i + 2) = False
                                End If
                            Next
                            Mv.CfTimer = Data(5)
                            Mv.FwTimer = Data(6)
                            ' The third timer arrives in tenths: a raw 25 becomes 2.5.
                            Mv.McTimer = 0.1 * Data(7)
                        ElseIf CommandName = "读取开关量输出1" Then
                            Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSwitchState1
                            Str = Right(Bin(Data(3), ""), 8)
                            If Val(Mid(Str, 1, 1)) = "1" Then
                                Mv.DpType = True
                            Else
                                Mv.DpType = False
                            End If
                            If Mid(Str, 3, 1) = "1" Then
                                Mv.Yxkzsn = True
                            Else
                                Mv.Yxkzsn = False
                            End If
                            For i As Integer = 0 To 2
                                If Val(Mid(Str, 6 + i, 1)) = 1 Then
                                    Mv.IsAllowParaSwitch(i) = True
                                Else
                                    Mv.IsAllowParaSwitch(i) = False
                                End If
                            Next
                            Str = Right(Bin(Data(4), ""), 8)
                            For i As Integer = 1 To 8
                                If Val(Mid(Str, i, 1)) = 1 Then
                                    Mv.IsAllowParaSwitch(i + 2) = True
                                Else
                                    Mv.IsAllowParaSwitch(i + 2) = False
                                End If
                            Next
                            Mv.CfTimer = Data(5)
                            Mv.FwTimer = Data(6)
                            Mv.McTimer = 0.1 * Data(7)
                        ElseIf CommandName = "读取电流最值与均值" Then
                            ' This branch scales with Mv.Ibb and Mv.I0, which on the ModuleValue
                            ' just created are 1 and 5, not the I0 and Ibb arguments; a raw 2000
                            ' becomes 2000 × 1 × 5 / 10000 = 1.000 A.
                            Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadI
                            ' GatherTime comes from the local clock at decode time, not from the
                            ' frame, and is appended to every stored value.
                            Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim hshF As New Dictionary(Of String, String)
                            temp = ResDouble * Data(3) * 256 + ResDouble * Data(4)
                            temp = ResDouble * temp * Mv.Ibb * Mv.I0 / 10000
                            Str = Format(temp, "0.000") & ",A," & Mv.GatherTime
                            hshF.Add("电流最大值", Str)
                            temp = ResDouble * Data(5) * 256 + ResDouble * Data(6)
                            temp = ResDouble * temp * Mv.Ibb * Mv.I0 / 10000
                            Str = Format(temp, "0.000") & ",A," & Mv.GatherTime
                            hshF.Add("电流最小值", Str)
                            temp = ResDouble * Data(7) * 256 + ResDouble * Data(8)
                            temp = ResDouble * temp * Mv.Ibb * Mv.I0 / 10000
                            Str = Format(temp, "0.000") & ",A," & Mv.GatherTime
                            hshF.Add("三相总电流", Str)
                            Mv.ValueHsh = hshF
                        End If
                        ' Cleared after every 11-byte reply, so the next such reply is decoded
                        ' only if CommandName is set again.
                        CommandName = ""
                    Case 17
                        ' A 17-byte reply under the parameter label is left undecoded and returns
                        ' with DataType 0; every other 17-byte reply is read as a search result.
                        If CommandName = "读参数配置" Then

                        Else
                            Mv.DataType = CommandType.SearchData
                            ' Data byte k of the payload sits at Data(3 + k); the module address
                            ' is taken from Data(9), not from the frame's own address byte.
                            Mv.Addr = Data(9)
                            ' The type identifier is the first word as four uppercase hex digits;
                            ' only "0166" maps to a named type, and anything else gets a row of
                            ' asterisks.
                            Str = Right("0" & Hex(Data(3)), 2) & Right("0" & Hex(Data(4)), 2)
                            Select Case Str
                                Case "0166"
                                    Mv.ModType = "MIVOTIX-DTSD-ZIGBEE"
                                Case Else
                                    Mv.ModType = "******"
                            End Select

                            Mv.U0 = ResDouble * Data(5) * 256 + Data(6)
                            ' I0 is sent in tenths and stored in an Integer field, so the quotient
                            ' is rounded: 50 gives 5, and 55 gives 6 under banker's rounding.
                            Mv.I0 = (ResDouble * Data(7) * 256 + Data(8)) / 10

                            Mv.Ubb = ResDouble * Data(11) * 256 + Data(12)
                            Mv.Ibb = ResDouble * Data(13) * 256 + Data(14)

                            ' The baud and settings text come from P_BTL and ComSettings, not from
                            ' the frame.
                            Mv.Btl = P_BTL
                            Mv.ModSetting = ComSettings
                        End If
                        Return Mv
                    Case 21
                        ' ReadElecSJ4xx and ReadPara both return 21 bytes; CommandName chooses
                        ' between them, and a value matching neither leaves DataType at 0.
                        If CommandName = "4象限无功总电能" Then
                            CommandName = ""
                            Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElec4XX
                            Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim res As Double = 0
                            ' Four bytes form a big-endian unsigned count in hundredths: 00 00 30
                            ' 39 is 12345 and formats as "123.45".
                            res = ResDouble * Data(3) * 16777216 + ResDouble * Data(4) * 65536 + ResDouble * Data(5) * 256 + ResDouble * Data(6)
                            Str = Format(ResDouble * res / 100, "#0.00")

                            dta.Add(Str)
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("第1象限无功总电能", Str)
                            Dim res1 As Double = 0
                            res1 = ResDouble * Data(7) * 16777216 + ResDouble * Data(8) * 65536 + ResDouble * Data(9) * 256 + ResDouble * Data(10)
                            Str = Format(ResDouble * res1 / 100, "#0.00")
                            dta.Add(Str)
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("第2象限无功总电能", Str)
                            Dim res2 As Double = 0
                            res2 = ResDouble * Data(11) * 16777216 + ResDouble * Data(12) * 65536 + ResDouble * Data(13) * 256 + ResDouble * Data(14)
                            Str = Format(ResDouble * res2 / 100, "#0.00")
                            dta.Add(Str)
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("第3象限无功总电能", Str)
                            Dim res3 As Double = 0
                            res3 = ResDouble * Data(15) * 16777216 + ResDouble * Data(16) * 65536 + ResDouble * Data(17) * 256 + ResDouble * Data(18)
                            Str = Format(ResDouble * res3 / 100, "#0.00")
                            dta.Add(Str)
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("第4象限无功总电能", Str)
                            Mv.DNArr = dta
                            Mv.ValueHsh = hsh
                        End If
                        ' The block above clears CommandName only when it matched, so at most one
                        ' of these two blocks runs.
                        If CommandName = "读参数配置" Then
                            CommandName = ""
                            Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadPara
                            ' Data(3) through Data(18) line up with SetPara's Arr(7) through
                            ' Arr(22).
                            Mv.Addr = Data(3)
                            ' The first two characters give VerfyIndex 0-3; the last four give
                            ' BtlIndex, with "0011" to "0110" (3 to 6) mapped to 0-3, the reverse
                            ' of SetPara's BtlIndex + 3. Other patterns leave the index at its
                            ' default 0.
                            Str = Right(Bin(Data(4), ""), 8)
                            Dim str1 As String = Left(Str, 2)
                            Select Case str1
                                Case "00"
                                    Mv.VerfyIndex = 0
                                Case "01"
                                    Mv.VerfyIndex = 1
                                Case "10"
                                    Mv.VerfyIndex = 2
                                Case "11"
                                    Mv.VerfyIndex = 3
                            End Select
                            Dim str2 As String = Right(Str, 4)
                            Select Case str2
                                Case "0011"
                                    Mv.BtlIndex = 0
                                Case "0100"
                                    Mv.BtlIndex = 1
                                Case "0101"
                                    Mv.BtlIndex = 2
                                Case "0110"
                                    Mv.BtlIndex = 3
                            End Select
                            Mv.Ubb = ResDouble * Data(5) * 256 + Data(6)

                            Mv.Ibb = ResDouble * Data(7) * 256 + Data(8)

                            ' Data(9) and Data(11), where SetPara writes &H32 and zero, are not
                            ' read back, and neither is Data(17).
                            Mv.MCData = ResDouble * Data(13) * 256 + Data(14)
                            ' Only the low hex digit of Data(10) carries the three direction
                            ' flags; after ZHuanHuan, characters 4, 3 and 2 are A, B and C, and
                            ' "0" means True, mirroring SetPara.
                            Str = Right("0" & Hex(Data(10)), 1)

                            Str = ZHuanHuan(Right(Str, 1))

                            If Mid(Str, 4, 1) = "0" Then
                                Mv.IAfx = True
                            Else
                                Mv.IAfx = False
                            End If

                            If Mid(Str, 3, 1) = "0" Then
                                Mv.IBfx = True
                            Else
                                Mv.IBfx = False
                            End If

                            If Mid(Str, 2, 1) = "0" Then
                                Mv.ICfx = True
                            Else
                                Mv.ICfx = False
                            End If

                            ' Both digits of Data(12) are expanded and joined; characters 3 to 8
                            ' become ZXStr, dropping the first two, which SetPara always writes as
                            ' "00".
                            Str = Right("00" & Hex(Data(12)), 2)
                            Str = ZHuanHuan(Left(Str, 1)) & ZHuanHuan(Right(Str, 1))
                            Mv.ZXStr = ""
                            For i As Integer = 0 To 5
                                Mv.ZXStr = Mv.ZXStr & Mid(Str, 3 + i, 1)
                            Next

                            ' PANID is kept as four hex digits; SC uses only Data(18), the low
                            ' byte SetPara writes.
                            Mv.PANID = Right("0000" & Hex(ResDouble * Data(15) * 256 + Data(16)), 4)

                            Mv.SC = Right("00" & Hex(Data(18)), 2)

                        End If
                    ' Layout of ReadData's reply: 23 two-byte values from Data(3). Scaling uses
                    ' the arguments, not Mv, so the caller must pass the module's U0, I0, Ubb and
                    ' Ibb.
                    Case Is = 51
                        Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadDcs
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Un and [In] scale voltages and currents, and PHz, their product, scales
                        ' power; with U0 250, Ubb 1, I0 5 and Ibb 1, PHz is 1250.
                        Un = ResDouble * U0 * Ubb
                        [In] = ResDouble * I0 * Ibb
                        PHz = ResDouble * U0 * Ubb * I0 * Ibb

                        ' Raw counts are ten-thousandths of the nominal value: raw 4000 with Un
                        ' 250 gives 100.000 V.
                        Str = Format(ResDouble * (ResDouble * Data(3) * 256 + Data(4)) * Un / 10000, "#0.000")

                        Str = Str & ",V," & Mv.GatherTime
                        hsh.Add("A相电压", Str)

                        Str = Format(ResDouble * (ResDouble * Data(5) * 256 + Data(6)) * Un / 10000, "#0.000")
                        Str = Str & ",V," & Mv.GatherTime
                        hsh.Add("B相电压", Str)

                        Str = Format(ResDouble * (ResDouble * Data(7) * 256 + Data(8)) * Un / 10000, "#0.000")
                        Str = Str & ",V," & Mv.GatherTime
                        hsh.Add("C相电压", Str)

                        Str = Format(ResDouble * (ResDouble * Data(9) * 256 + Data(10)) * [In] / 10000, "#0.000")
                        Str = Str & ",A," & Mv.GatherTime
                        hsh.Add("A相电流", Str)

                        Str = Format(ResDouble * (ResDouble * Data(11) * 256 + Data(12)) * [In] / 10000, "#0.000")
                        Str = Str & ",A," & Mv.GatherTime
                        hsh.Add("B相电流", Str)

                        Str = Format(ResDouble * (ResDouble * Data(13) * 256 + Data(14)) * [In] / 10000, "#0.000")
                        Str = Str & ",A," & Mv.GatherTime
                        hsh.Add("C相电流", Str)

                        ' Active, reactive and power-factor words go through BM, while voltages,
                        ' currents and apparent power are plain big-endian sums. Totals use three
                        ' times the per-phase scale and divide by 1000, so raw 5000 with PHz 1250
                        ' gives 5000 × 3 × 1250 / 10000 / 1000 = 1.875 kW.
                        Str = Format(ResDouble * BM(Data(15), Data(16)) * 3 * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("总有功功率", Str)

                        Str = Format(ResDouble * BM(Data(17), Data(18)) * 3 * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("总无功功率", Str)

                        Str = Format(ResDouble * (ResDouble * Data(19) * 256 + Data(20)) * 3 * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("总视在功率", Str)

                        ' Power factor is raw / 10000, with no nominal scaling.
                        Str = Format(ResDouble * BM(Data(21), Data(22)) / 10000, "#0.000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("总功率因数", Str)

                        ' Frequency is in hundredths: raw 5000 gives 50.000 Hz.
                        Str = Format(ResDouble * (ResDouble * Data(23) * 256 + Data(24)) / 100, "#0.000")
                        Str = Str & ",Hz," & Mv.GatherTime
                        hsh.Add("频率", Str)

                        ' Per-phase powers leave out the factor 3 used for the totals.
                        Str = Format(ResDouble * BM(Data(25), Data(26)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("A相有功功率", Str)

                        Str = Format(ResDouble * BM(Data(27), Data(28)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("B相有功功率", Str)

                        Str = Format(ResDouble * BM(Data(29), Data(30)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("C相有功功率", Str)

                        Str = Format(ResDouble * BM(Data(31), Data(32)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("A相无功功率", Str)

                        Str = Format(ResDouble * BM(Data(33), Data(34)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("B相无功功率", Str)

                        Str = Format(ResDouble * BM(Data(35), Data(36)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("C相无功功率", Str)

                        Str = Format(ResDouble * (ResDouble * Data(37) * 256 + Data(38)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("A相视在功率", Str)

                        Str = Format(ResDouble * (ResDouble * Data(39) * 256 + Data(40)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("B相视在功率", Str)

                        Str = Format(ResDouble * (ResDouble * Data(41) * 256 + Data(42)) * PHz / 10000 / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("C相视在功率", Str)

                        Str = Format(ResDouble * BM(Data(43), Data(44)) / 10000, "#0.000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("A相功率因数", Str)

                        Str = Format(ResDouble * BM(Data(45), Data(46)) / 10000, "#0.000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("B相功率因数", Str)

                        Str = Format(ResDouble * BM(Data(47), Data(48)) / 10000, "#0.000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("C相功率因数", Str)

                        Mv.ValueHsh = hsh

                    Case Is = 29

                        ' ReadElec and ReadElecSJYG replies are both 29 bytes; an empty
                        ' CommandName selects the ReadElec layout, the single-phase label selects
                        ' the other, and any other text returns DataType 0 with no values.
                        If CommandName = "" Then
                            Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadElec
                            Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            PHz = ResDouble * U0 * Ubb * I0 * Ibb
                            Dim res As Double = 0
                            res = ResDouble * Data(3) * 16777216 + ResDouble * Data(4) * 65536 + ResDouble * Data(5) * 256 + ResDouble * Data(6)
                            ' Active energy is divided by 18000000 and reactive by 10800000: with
                            ' PHz 1250, a raw 18000 gives 18000 × 1250 / 18000000 = 1.2500 kWh.
                            Str = Format(ResDouble * res * PHz / 18000000, "#0.0000")
                            Str = Str & ",kWh," & Mv.GatherTime
                            hsh.Add("正向有功总电能", Str)

                            Dim res1 As Double = 0
                            res1 = ResDouble * Data(7) * 16777216 + ResDouble * Data(8) * 65536 + ResDouble * Data(9) * 256 + ResDouble * Data(10)
                            Str = Format(ResDouble * res1 * PHz / 18000000, "#0.0000")
                            Str = Str & ",kWh," & Mv.GatherTime
                            hsh.Add("反向有功总电能", Str)

                            Dim res2 As Double = 0
                            res2 = ResDouble * Data(11) * 16777216 + ResDouble * Data(12) * 65536 + ResDouble * Data(13) * 256 + ResDouble * Data(14)
                            Str = Format(ResDouble * res2 * PHz / 10800000, "#0.0000")
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("正向无功总电能", Str)

                            Dim res3 As Double = 0
                            res3 = ResDouble * Data(15) * 16777216 + ResDouble * Data(16) * 65536 + ResDouble * Data(17) * 256 + ResDouble * Data(18)
                            Str = Format(ResDouble * res3 * PHz / 10800000, "#0.0000")
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("反向无功总电能", Str)

                            Dim res4 As Double = 0
                            res4 = ResDouble * Data(19) * 16777216 + ResDouble * Data(20) * 65536 + ResDouble * Data(21) * 256 + ResDouble * Data(22)
                            Str = Format(ResDouble * res4 * PHz / 18000000, "#0.0000")
                            Str = Str & ",kWh," & Mv.GatherTime
                            hsh.Add("组合有功总电能", Str)

                            Dim res5 As Double = 0
                            res5 = ResDouble * Data(23) * 16777216 + ResDouble * Data(24) * 65536 + ResDouble * Data(25) * 256 + ResDouble * Data(26)
                            Str = Format(ResDouble * res5 * PHz / 10800000, "#0.0000")
                            Str = Str & ",kvarh," & Mv.GatherTime
                            hsh.Add("组合无功1总电能", Str)

                            Mv.ValueHsh = hsh

                        Else
                            If CommandName = "单相有功电能" Then
                                CommandName = ""
                                Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecYG
                                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim res6 As Double = 0
                                ' These six values go through BMData4 and are in hundredths, with
                                ' no U0 or I0 scaling.
                                res6 = BMData4(ResDouble * Data(3), ResDouble * Data(4), ResDouble * Data(5), ResDouble * Data(6))
                                Str = Format(ResDouble * res6 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("A相正向有功电能", Str)

                                Dim res7 As Double = 0
                                res7 = BMData4(ResDouble * Data(7), ResDouble * Data(8), ResDouble * Data(9), ResDouble * Data(10))
                                Str = Format(ResDouble * res7 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("B相正向有功电能", Str)

                                Dim res8 As Double = 0
                                res8 = BMData4(ResDouble * Data(11), ResDouble * Data(12), ResDouble * Data(13), ResDouble * Data(14))
                                Str = Format(ResDouble * res8 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("C相正向有功电能", Str)

                                Dim res9 As Double = 0
                                res9 = BMData4(ResDouble * Data(15), ResDouble * Data(16), ResDouble * Data(17), ResDouble * Data(18))
                                Str = Format(ResDouble * res9 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("A相反向有功电能", Str)

                                Dim res10 As Double = 0
                                res10 = BMData4(ResDouble * Data(19), ResDouble * Data(20), ResDouble * Data(21), ResDouble * Data(22))
                                Str = Format(ResDouble * res10 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("B相反向有功电能", Str)

                                Dim res11 As Double = 0
                                res11 = BMData4(ResDouble * Data(23), ResDouble * Data(24), ResDouble * Data(25), ResDouble * Data(26))
                                Str = Format(ResDouble * res11 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("C相反向有功电能", Str)
                                Mv.DNArr = dta
                                Mv.ValueHsh = hsh
                            End If
                        End If
                    Case 49    '读取开关量上下限

                        ' ReadSwitchLimit's 22 words: Data(3) to Data(24) are the 11 upper limits
                        ' and Data(25) to Data(46) the 11 lower limits, matching the two 11-word
                        ' blocks written by SetSwitchUpperLimit at &H20 and SetSwitchLowerLimit at
                        ' &H2B.
                        Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSwitchLimit

                        ' Here PHz already includes the factor 3, the same product
                        ' SetSwitchUpperLimit calls vol.
                        PHz = ResDouble * 3 * U0 * Ubb * I0 * Ibb
                        For i As Integer = 0 To 2
                            ' Limits 0-2 scale by U0 × Ubb and limits 3-5 by I0 × Ibb; lower
                            ' limits are made positive with Math.Abs.
                            Mv.SwitchParaWarnUpperLimit(i) = (ResDouble * Data(3 + i * 2) * 256 + ResDouble * Data(4 + i * 2)) * U0 * Ubb / 10000
                            Mv.SwitchParaWarnLowerLimit(i) = Math.Abs(ResDouble * (ResDouble * Data(25 + i * 2) * 256 + Data(26 + i * 2)) * U0 * Ubb / 10000)
                        Next
                        For i As Integer = 3 To 5
                            Mv.SwitchParaWarnUpperLimit(i) = (ResDouble * Data(3 + i * 2) * 256 + ResDouble * Data(4 + i * 2)) * I0 * Ibb / 10000
                            Mv.SwitchParaWarnLowerLimit(i) = Math.Abs(ResDouble * (ResDouble * Data(25 + i * 2) * 256 + Data(26 + i * 2)) * I0 * Ibb / 10000)
                        Next
                        ' Mv was created at the top of this call, so Bjsxxsjclfs holds its field
                        ' default False here, and the Else branch is the one taken.
                        If Mv.Bjsxxsjclfs Then '为双位符
                            Mv.SwitchParaWarnUpperLimit(6) = ResDouble * BM(Data(15), Data(16)) * PHz / 10000    '无功
                            Mv.SwitchParaWarnUpperLimit(7) = ResDouble * BM(Data(17), Data(18)) * PHz / 10000    '视在
                            Mv.SwitchParaWarnUpperLimit(8) = Math.Abs(ResDouble * Data(19) * 256 + Data(20)) * PHz / 10000   '功率因数
                            Mv.SwitchParaWarnUpperLimit(9) = ResDouble * BM(Data(21), Data(22)) / 10000   '有功功率
                            Mv.SwitchParaWarnUpperLimit(10) = Math.Abs(ResDouble * (ResDouble * Data(23) * 256 + Data(24)) / 100) '频率

                            Mv.SwitchParaWarnLowerLimit(6) = Format(ResDouble * BM(Data(37), Data(38)) * PHz / 10000, "0.0000")
                            Mv.SwitchParaWarnLowerLimit(7) = Format(ResDouble * BM(Data(39), Data(40)) * PHz / 10000, "0.0000")
                            Mv.SwitchParaWarnLowerLimit(8) = Format(Math.Abs(ResDouble * (ResDouble * Data(41) * 256 + ResDouble * Data(42)) * PHz / 10000), "0.0000")
                            Mv.SwitchParaWarnLowerLimit(9) = ResDouble * BM(Data(43), Data(44)) / 10000
                            Mv.SwitchParaWarnLowerLimit(10) = Math.Abs(ResDouble * (ResDouble * Data(45) * 256 + Data(46)) / 100)
                        Else
                            Mv.SwitchParaWarnUpperLimit(6) = Format(ResDouble * BM(Data(15), Data(16)) * PHz / 10000, "0.0000")    '无功
                            Mv.SwitchParaWarnUpperLimit(7) = Format(ResDouble * BM(Data(17), Data(18)) * PHz / 10000, "0.0000") '视在
                            Mv.SwitchParaWarnUpperLimit(8) = Format(ResDouble * (ResDouble * Data(19) * 256 + Data(20)) * PHz / 10000, "0.0000") '功率因数
                            Mv.SwitchParaWarnUpperLimit(9) = Format(ResDouble * BM(Data(21), Data(22)) / 10000, "0.0000")   '有功功率
                            Mv.SwitchParaWarnUpperLimit(10) = ResDouble * (ResDouble * Data(23) * 256 + Data(24)) / 100 '频率

                            Mv.SwitchParaWarnLowerLimit(6) = Format(ResDouble * BM(Data(37), Data(38)) * PHz / 10000, "0.0000")    '无功
                            Mv.SwitchParaWarnLowerLimit(7) = Format(ResDouble * BM(Data(39), Data(40)) * PHz / 10000, "0.0000") '视在

                            Mv.SwitchParaWarnLowerLimit(8) = Math.Abs(ResDouble * Data(41) * 256 + Data(42)) * PHz / 10000
                            Mv.SwitchParaWarnLowerLimit(9) = Format(ResDouble * BM(Data(43), Data(44)) / 10000, "0.0000")   '有功功率
                            Mv.SwitchParaWarnLowerLimit(10) = ResDouble * (ResDouble * Data(45) * 256 + Data(46)) / 100 '频率

                        End If
                        ' Every limit is rounded to four decimals by formatting it and converting
                        ' the text back to Double.
                        For i As Integer = 0 To 10
                            Mv.SwitchParaWarnUpperLimit(i) = Format(Mv.SwitchParaWarnUpperLimit(i), "#0.0000")
                            Mv.SwitchParaWarnLowerLimit(i) = Format(Mv.SwitchParaWarnLowerLimit(i), "#0.0000")
                        Next

                    Case 81    '读取当前实时数据

                        ' Layout of ReadDataSJ's reply; only fixed divisors apply here: voltage /
                        ' 10, current and power / 1000, power factor / 10000, frequency / 100.
                        Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadDCSSJ
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        Dim In1 As Double


                        ' Un holds a raw count here, unlike its nominal-voltage role in the
                        ' length-51 case.
                        Un = ResDouble * Data(3) * 256 + ResDouble * Data(4)
                        Str = Format(ResDouble * Un / 10, "#0.00")
                        Str = Str & ",V," & Mv.GatherTime
                        hsh.Add("A相电压", Str)

                        Un = ResDouble * Data(5) * 256 + ResDouble * Data(6)
                        Str = Format(ResDouble * Un / 10, "#0.00")
                        Str = Str & ",V," & Mv.GatherTime
                        hsh.Add("B相电压", Str)

                        Un = ResDouble * Data(7) * 256 + ResDouble * Data(8)
                        Str = Format(ResDouble * Un / 10, "#0.00")
                        Str = Str & ",V," & Mv.GatherTime
                        hsh.Add("C相电压", Str)

                        ' Currents are four-byte values read through BMData4, in thousandths: raw
                        ' 1500 gives 1.500 A.
                        In1 = BMData4(ResDouble * Data(9), ResDouble * Data(10), ResDouble * Data(11), ResDouble * Data(12))
                        Str = Format(ResDouble * In1 / 1000, "#0.000")
                        Str = Str & ",A," & Mv.GatherTime
                        hsh.Add("A相电流", Str)

                        In1 = BMData4(ResDouble * Data(13), ResDouble * Data(14), ResDouble * Data(15), ResDouble * Data(16))
                        Str = Format(ResDouble * In1 / 1000, "#0.000")
                        Str = Str & ",A," & Mv.GatherTime
                        hsh.Add("B相电流", Str)

                        In1 = BMData4(ResDouble * Data(17), ResDouble * Data(18), ResDouble * Data(19), ResDouble * Data(20))
                        Str = Format(ResDouble * In1 / 1000, "#0.000")
                        Str = Str & ",A," & Mv.GatherTime
                        hsh.Add("C相电流", Str)

                        temp = BMData4(ResDouble * Data(21), ResDouble * Data(22), ResDouble * Data(23), ResDouble * Data(24))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("总有功功率", Str)

                        temp = BMData4(ResDouble * Data(25), ResDouble * Data(26), ResDouble * Data(27), ResDouble * Data(28))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("总无功功率", Str)

                        ' Apparent power is an unsigned four-byte sum and does not pass through
                        ' BMData4.
                        temp = ResDouble * Data(29) * 16777216 + ResDouble * Data(30) * 65536 + ResDouble * Data(31) * 256 + ResDouble * Data(32)
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("总视在功率", Str)

                        temp = BM(ResDouble * Data(33), ResDouble * Data(34))
                        Str = Format(ResDouble * temp / 10000, "#0.0000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("总功率因数", Str)

                        temp = ResDouble * Data(35) * 256 + ResDouble * Data(36)
                        Str = Format(ResDouble * temp / 100, "#0.00")
                        Str = Str & ",Hz," & Mv.GatherTime
                        hsh.Add("频率", Str)

                        temp = BMData4(ResDouble * Data(37), ResDouble * Data(38), ResDouble * Data(39), ResDouble * Data(40))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("A相有功功率", Str)

                        temp = BMData4(ResDouble * Data(41), ResDouble * Data(42), ResDouble * Data(43), ResDouble * Data(44))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("B相有功功率", Str)

                        temp = BMData4(ResDouble * Data(45), ResDouble * Data(46), ResDouble * Data(47), ResDouble * Data(48))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kW," & Mv.GatherTime
                        hsh.Add("C相有功功率", Str)

                        temp = BMData4(ResDouble * Data(49), ResDouble * Data(50), ResDouble * Data(51), ResDouble * Data(52))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("A相无功功率", Str)

                        temp = BMData4(ResDouble * Data(53), ResDouble * Data(54), ResDouble * Data(55), ResDouble * Data(56))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("B相无功功率", Str)

                        temp = BMData4(ResDouble * Data(57), ResDouble * Data(58), ResDouble * Data(59), ResDouble * Data(60))
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kvar," & Mv.GatherTime
                        hsh.Add("C相无功功率", Str)

                        temp = ResDouble * Data(61) * 16777216 + ResDouble * Data(62) * 65536 + ResDouble * Data(63) * 256 + ResDouble * Data(64)
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("A相视在功率", Str)

                        temp = ResDouble * Data(65) * 16777216 + ResDouble * Data(66) * 65536 + ResDouble * Data(67) * 256 + ResDouble * Data(68)
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("B相视在功率", Str)

                        temp = ResDouble * Data(69) * 16777216 + ResDouble * Data(70) * 65536 + ResDouble * Data(71) * 256 + ResDouble * Data(72)
                        Str = Format(ResDouble * temp / 1000, "#0.000")
                        Str = Str & ",kVA," & Mv.GatherTime
                        hsh.Add("C相视在功率", Str)

                        temp = BM(ResDouble * Data(73), ResDouble * Data(74))
                        Str = Format(ResDouble * temp / 10000, "#0.0000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("A相功率因数", Str)


                        temp = BM(ResDouble * Data(75), ResDouble * Data(76))
                        Str = Format(ResDouble * temp / 10000, "#0.0000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("B相功率因数", Str)


                        temp = BM(ResDouble * Data(77), ResDouble * Data(78))
                        Str = Format(ResDouble * temp / 10000, "#0.0000")
                        Str = Str & ",," & Mv.GatherTime
                        hsh.Add("C相功率因数", Str)

                        Mv.ValueHsh = hsh
                    Case Is = 153
                        ' Layout of the bulk ReadElecSJ reply: 37 four-byte values in hundredths
                        ' from Data(3) to Data(150), in the register order of the separate block
                        ' reads. The four pw slots are reused in rotation, and each is formatted
                        ' before it is overwritten.
                        Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadElecSJ
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")

                        Dim pw(3) As Double

                        ' Combined blocks use BMData4; the forward and reverse active blocks and
                        ' the quadrant and forward/reverse reactive totals are plain unsigned
                        ' sums, as in their single-block cases.
                        pw(0) = BMData4(ResDouble * Data(3), ResDouble * Data(4), ResDouble * Data(5), ResDouble * Data(6))
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("组合有功电能", Str)

                        pw(1) = BMData4(ResDouble * Data(7), ResDouble * Data(8), ResDouble * Data(9), ResDouble * Data(10))
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("组合有功费率1电能", Str)

                        pw(2) = BMData4(ResDouble * Data(11), ResDouble * Data(12), ResDouble * Data(13), ResDouble * Data(14))
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("组合有功费率2电能", Str)


                        pw(3) = BMData4(ResDouble * Data(15), ResDouble * Data(16), ResDouble * Data(17), ResDouble * Data(18))
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("组合有功费率3电能", Str)


                        pw(0) = BMData4(ResDouble * Data(19), ResDouble * Data(20), ResDouble * Data(21), ResDouble * Data(22))
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("组合有功费率4电能", Str)

                        pw(1) = ResDouble * Data(23) * 16777216 + ResDouble * Data(24) * 65536 + ResDouble * Data(25) * 256 + ResDouble * Data(26)
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("正向有功电能", Str)

                        pw(2) = ResDouble * Data(27) * 16777216 + ResDouble * Data(28) * 65536 + ResDouble * Data(29) * 256 + ResDouble * Data(30)
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("正向有功费率1电能", Str)


                        pw(3) = ResDouble * Data(31) * 16777216 + ResDouble * Data(32) * 65536 + ResDouble * Data(33) * 256 + ResDouble * Data(34)
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("正向有功费率2电能", Str)

                        pw(0) = ResDouble * Data(35) * 16777216 + ResDouble * Data(36) * 65536 + ResDouble * Data(37) * 256 + ResDouble * Data(38)
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("正向有功费率3电能", Str)

                        pw(1) = ResDouble * Data(39) * 16777216 + ResDouble * Data(40) * 65536 + ResDouble * Data(41) * 256 + ResDouble * Data(42)
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("正向有功费率4电能", Str)

                        pw(2) = ResDouble * Data(43) * 16777216 + ResDouble * Data(44) * 65536 + ResDouble * Data(45) * 256 + ResDouble * Data(46)
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("反向有功电能", Str)

                        pw(3) = ResDouble * Data(47) * 16777216 + ResDouble * Data(48) * 65536 + ResDouble * Data(49) * 256 + ResDouble * Data(50)
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("反向有功费率1电能", Str)

                        pw(0) = ResDouble * Data(51) * 16777216 + ResDouble * Data(52) * 65536 + ResDouble * Data(53) * 256 + ResDouble * Data(54)
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("反向有功费率2电能", Str)

                        pw(1) = ResDouble * Data(55) * 16777216 + ResDouble * Data(56) * 65536 + ResDouble * Data(57) * 256 + ResDouble * Data(58)
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("反向有功费率3电能", Str)

                        pw(2) = ResDouble * Data(59) * 16777216 + ResDouble * Data(60) * 65536 + ResDouble * Data(61) * 256 + ResDouble * Data(62)
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("反向有功费率4电能", Str)

                        pw(3) = BMData4(ResDouble * Data(63), ResDouble * Data(64), ResDouble * Data(65), ResDouble * Data(66))
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功1电能", Str)

                        pw(0) = BMData4(ResDouble * Data(67), ResDouble * Data(68), ResDouble * Data(69), ResDouble * Data(70))
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功1费率1电能", Str)

                        pw(1) = BMData4(ResDouble * Data(71), ResDouble * Data(72), ResDouble * Data(73), ResDouble * Data(74))
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功1费率2电能", Str)

                        pw(2) = BMData4(ResDouble * Data(75), ResDouble * Data(76), ResDouble * Data(77), ResDouble * Data(78))
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功1费率3电能", Str)

                        pw(3) = BMData4(ResDouble * Data(79), ResDouble * Data(80), ResDouble * Data(81), ResDouble * Data(82))
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功1费率4电能", Str)

                        pw(0) = BMData4(ResDouble * Data(83), ResDouble * Data(84), ResDouble * Data(85), ResDouble * Data(86))
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功2电能", Str)


                        pw(1) = BMData4(ResDouble * Data(87), ResDouble * Data(88), ResDouble * Data(89), ResDouble * Data(90))
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功2费率1电能", Str)

                        pw(2) = BMData4(ResDouble * Data(91), ResDouble * Data(92), ResDouble * Data(93), ResDouble * Data(94))
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功2费率2电能", Str)

                        pw(3) = BMData4(ResDouble * Data(95), ResDouble * Data(96), ResDouble * Data(97), ResDouble * Data(98))
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功2费率3电能", Str)

                        pw(0) = BMData4(ResDouble * Data(99), ResDouble * Data(100), ResDouble * Data(101), ResDouble * Data(102))

                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("组合无功2费率4电能", Str)

                        ' From Data(103) come the &HD2 block (four quadrants), then &HDA (two
                        ' totals, from Data(119)) and &HDE (six per-phase values, from Data(127)).
                        pw(1) = ResDouble * Data(103) * 16777216 + ResDouble * Data(104) * 65536 + ResDouble * Data(105) * 256 + ResDouble * Data(106)
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("第1象限无功总电能", Str)

                        pw(2) = ResDouble * Data(107) * 16777216 + ResDouble * Data(108) * 65536 + ResDouble * Data(109) * 256 + ResDouble * Data(110)
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("第2象限无功总电能", Str)

                        pw(3) = ResDouble * Data(111) * 16777216 + ResDouble * Data(112) * 65536 + ResDouble * Data(113) * 256 + ResDouble * Data(114)
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("第3象限无功总电能", Str)

                        pw(0) = ResDouble * Data(115) * 16777216 + ResDouble * Data(116) * 65536 + ResDouble * Data(117) * 256 + ResDouble * Data(118)
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("第4象限无功总电能", Str)


                        pw(1) = ResDouble * Data(119) * 16777216 + ResDouble * Data(120) * 65536 + ResDouble * Data(121) * 256 + ResDouble * Data(122)
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("正向无功总电能", Str)

                        pw(2) = ResDouble * Data(123) * 16777216 + ResDouble * Data(124) * 65536 + ResDouble * Data(125) * 256 + ResDouble * Data(126)
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("反向无功总电能", Str)

                        pw(3) = BMData4(ResDouble * Data(127), ResDouble * Data(128), ResDouble * Data(129), ResDouble * Data(130))
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("A相正向有功电能", Str)

                        pw(0) = BMData4(ResDouble * Data(131), ResDouble * Data(132), ResDouble * Data(133), ResDouble * Data(134))
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("B相正向有功电能", Str)

                        pw(1) = BMData4(ResDouble * Data(135), ResDouble * Data(136), ResDouble * Data(137), ResDouble * Data(138))
                        Str = Format(ResDouble * pw(1) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("C相正向有功电能", Str)


                        pw(2) = BMData4(ResDouble * Data(139), ResDouble * Data(140), ResDouble * Data(141), ResDouble * Data(142))
                        Str = Format(ResDouble * pw(2) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("A相反向有功电能", Str)

                        pw(3) = BMData4(ResDouble * Data(143), ResDouble * Data(144), ResDouble * Data(145), ResDouble * Data(146))
                        Str = Format(ResDouble * pw(3) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("B相反向有功电能", Str)

                        pw(0) = BMData4(ResDouble * Data(147), ResDouble * Data(148), ResDouble * Data(149), ResDouble * Data(150))
                        Str = Format(ResDouble * pw(0) / 100, "#0.00")
                        Str = Str & ",kWh," & Mv.GatherTime
                        hsh.Add("C相反向有功电能", Str)

                        Mv.ValueHsh = hsh
                    Case Is = 13
                        ' The 13-byte ReadElecSJWG reply holds two unsigned totals in hundredths,
                        ' forward first; CommandName is cleared without being checked.
                        CommandName = ""
                        Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecWG
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim res1 As Double = 0
                        res1 = ResDouble * Data(3) * 16777216 + ResDouble * Data(4) * 65536 + ResDouble * Data(5) * 256 + ResDouble * Data(6)
                        Str = Format(ResDouble * res1 / 100, "#0.00")
                        dta.Add(Str)
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("正向无功总电能", Str)

                        Dim res2 As Double = 0
                        res2 = ResDouble * Data(7) * 16777216 + ResDouble * Data(8) * 65536 + ResDouble * Data(9) * 256 + ResDouble * Data(10)
                        Str = Format(ResDouble * res2 / 100, "#0.00")
                        dta.Add(Str)
                        Str = Str & ",kvarh," & Mv.GatherTime
                        hsh.Add("反向无功总电能", Str)
                        Mv.DNArr = dta
                        Mv.ValueHsh = hsh
                    Case Is = 25

                        ' The 25-byte reply to ReadElecSJ(Addr, Index) carries five values from
                        ' one indexed block, and the trimmed CommandName says which. Combined
                        ' blocks use BMData4, and the forward and reverse active blocks plain
                        ' unsigned sums. An unmatched name leaves DNArr and ValueHsh empty and
                        ' DataType 0.
                        Select Case CommandName.Trim
                            Case "组合有功电能"
                                CommandName = ""
                                Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJEelcZHYG
                                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim res6 As Double = 0
                                res6 = BMData4(ResDouble * Data(3), ResDouble * Data(4), ResDouble * Data(5), ResDouble * Data(6))
                                Str = Format(ResDouble * res6 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("组合有功电能", Str)

                                Dim res7 As Double = 0
                                res7 = BMData4(ResDouble * Data(7), ResDouble * Data(8), ResDouble * Data(9), ResDouble * Data(10))
                                Str = Format(ResDouble * res7 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("组合有功费率1电能", Str)

                                Dim res8 As Double = 0
                                res8 = BMData4(ResDouble * Data(11), ResDouble * Data(12), ResDouble * Data(13), ResDouble * Data(14))
                                Str = Format(ResDouble * res8 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("组合有功费率2电能", Str)

                                Dim res9 As Double = 0
                                res9 = BMData4(ResDouble * Data(15), ResDouble * Data(16), ResDouble * Data(17), ResDouble * Data(18))
                                Str = Format(ResDouble * res9 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("组合有功费率3电能", Str)

                                Dim res10 As Double = 0
                                res10 = BMData4(ResDouble * Data(19), ResDouble * Data(20), ResDouble * Data(21), ResDouble * Data(22))
                                Str = Format(ResDouble * res10 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("组合有功费率4电能", Str)
                            Case "正向有功电能"
                                CommandName = ""
                                Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecZXYG
                                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim res1 As Double = 0
                                res1 = ResDouble * Data(3) * 16777216 + ResDouble * Data(4) * 65536 + ResDouble * Data(5) * 256 + ResDouble * Data(6)
                                Str = Format(ResDouble * res1 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("正向有功电能", Str)

                                Dim res2 As Double = 0
                                res2 = ResDouble * Data(7) * 16777216 + ResDouble * Data(8) * 65536 + ResDouble * Data(9) * 256 + ResDouble * Data(10)
                                Str = Format(ResDouble * res2 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("正向有功费率1电能", Str)

                                Dim res3 As Double = 0
                                res3 = ResDouble * Data(11) * 16777216 + ResDouble * Data(12) * 65536 + ResDouble * Data(13) * 256 + ResDouble * Data(14)
                                Str = Format(ResDouble * res3 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("正向有功费率2电能", Str)

                                Dim res4 As Double = 0
                                res4 = ResDouble * Data(15) * 16777216 + ResDouble * Data(16) * 65536 + ResDouble * Data(17) * 256 + ResDouble * Data(18)
                                Str = Format(ResDouble * res4 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("正向有功费率3电能", Str)

                                Dim res5 As Double = 0
                                res5 = ResDouble * Data(19) * 16777216 + ResDouble * Data(20) * 65536 + ResDouble * Data(21) * 256 + ResDouble * Data(22)
                                Str = Format(ResDouble * res5 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("正向有功费率4电能", Str)
                            Case "反向有功电能"
                                CommandName = ""
                                Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecFXYG
                                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim res1 As Double = 0
                                res1 = ResDouble * Data(3) * 16777216 + ResDouble * Data(4) * 65536 + ResDouble * Data(5) * 256 + ResDouble * Data(6)
                                Str = Format(ResDouble * res1 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("反向有功电能", Str)

                                Dim res2 As Double = 0
                                res2 = ResDouble * Data(7) * 16777216 + ResDouble * Data(8) * 65536 + ResDouble * Data(9) * 256 + ResDouble * Data(10)
                                Str = Format(ResDouble * res2 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("反向有功费率1电能", Str)

                                Dim res3 As Double = 0
                                res3 = ResDouble * Data(11) * 16777216 + ResDouble * Data(12) * 65536 + ResDouble * Data(13) * 256 + ResDouble * Data(14)
                                Str = Format(ResDouble * res3 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("反向有功费率2电能", Str)

                                Dim res4 As Double = 0
                                res4 = ResDouble * Data(15) * 16777216 + ResDouble * Data(16) * 65536 + ResDouble * Data(17) * 256 + ResDouble * Data(18)
                                Str = Format(ResDouble * res4 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("反向有功费率3电能", Str)

                                Dim res5 As Double = 0
                                res5 = ResDouble * Data(19) * 16777216 + ResDouble * Data(20) * 65536 + ResDouble * Data(21) * 256 + ResDouble * Data(22)
                                Str = Format(ResDouble * res5 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kWh," & Mv.GatherTime
                                hsh.Add("反向有功费率4电能", Str)

                            Case "组合无功1电能"
                                CommandName = ""
                                Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecZHWG1
                                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim res6 As Double = 0
                                res6 = BMData4(ResDouble * Data(3), ResDouble * Data(4), ResDouble * Data(5), ResDouble * Data(6))
                                Str = Format(ResDouble * res6 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功1电能", Str)

                                Dim res7 As Double = 0
                                res7 = BMData4(ResDouble * Data(7), ResDouble * Data(8), ResDouble * Data(9), ResDouble * Data(10))
                                Str = Format(ResDouble * res7 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功1费率1电能", Str)

                                Dim res8 As Double = 0
                                res8 = BMData4(ResDouble * Data(11), ResDouble * Data(12), ResDouble * Data(13), ResDouble * Data(14))
                                Str = Format(ResDouble * res8 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功1费率2电能", Str)

                                Dim res9 As Double = 0
                                res9 = BMData4(ResDouble * Data(15), ResDouble * Data(16), ResDouble * Data(17), ResDouble * Data(18))
                                Str = Format(ResDouble * res9 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功1费率3电能", Str)

                                Dim res10 As Double = 0
                                res10 = BMData4(ResDouble * Data(19), ResDouble * Data(20), ResDouble * Data(21), ResDouble * Data(22))
                                Str = Format(ResDouble * res10 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功1费率4电能", Str)
                            Case "组合无功2电能"
                                CommandName = ""
                                Mv.DataType = ProductTesting.LCDGDTSDZIGBEEDriver.CommandType.ReadSJElecZHWG2
                                Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim res6 As Double = 0
                                res6 = BMData4(ResDouble * Data(3), ResDouble * Data(4), ResDouble * Data(5), ResDouble * Data(6))
                                Str = Format(ResDouble * res6 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功2电能", Str)

                                Dim res7 As Double = 0
                                res7 = BMData4(ResDouble * Data(7), ResDouble * Data(8), ResDouble * Data(9), ResDouble * Data(10))
                                Str = Format(ResDouble * res7 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功2费率1电能", Str)

                                Dim res8 As Double = 0
                                res8 = BMData4(ResDouble * Data(11), ResDouble * Data(12), ResDouble * Data(13), ResDouble * Data(14))
                                Str = Format(ResDouble * res8 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功2费率2电能", Str)

                                Dim res9 As Double = 0
                                res9 = BMData4(ResDouble * Data(15), ResDouble * Data(16), ResDouble * Data(17), ResDouble * Data(18))
                                Str = Format(ResDouble * res9 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功2费率3电能", Str)

                                Dim res10 As Double = 0
                                res10 = BMData4(ResDouble * Data(19), ResDouble * Data(20), ResDouble * Data(21), ResDouble * Data(22))
                                Str = Format(ResDouble * res10 / 100, "#0.00")
                                dta.Add(Str)
                                Str = Str & ",kvarh," & Mv.GatherTime
                                hsh.Add("组合无功2费率4电能", Str)

                        End Select
                        ' Assigned for every 25-byte reply, even when no name matched.
                        Mv.DNArr = dta
                        Mv.ValueHsh = hsh
                End Select
                Return Mv
            ElseIf Data(1) = &H10 Then  '1.6.9.15.16.19.20
                Dim s As String
                s = Right("0" & Hex(Data(2)), 2) & Right("0" & Hex(Data(3)), 2)
                Select Case s
                    Case "0003"
                        Mv.DataType = CommandType.SetPara
                    Case "001A"
                        Mv.DataType = CommandType.SetSwitchState0
                    Case "001D"
                        Mv.DataType = CommandType.SetSwitchState1
                    Case "0020"
                        Mv.DataType = CommandType.SetSwitchUpperLimit
                    Case "002B"
                        Mv.DataType = CommandType.SetSwitchLowerLimit
                End Select
                Return Mv
            ElseIf Data(1) = 108 And Data(4) = &H10 Then  '1.6.9.15.16.19.20
                Dim s As String
                s = Right("0" & Hex(Data(5)), 2) & Right("0" & Hex(Data(6)), 2)
                Select Case s
                    Case "00A0"
                        Mv.DataType = CommandType.SetSJEelcZHYG
                    Case "00AA"
                        Mv.DataType = CommandType.SetSJElecZXYG
                    Case "00B4"
                        Mv.DataType = CommandType.SetSJElecFXYG
                    Case "00BE"
                        Mv.DataType = CommandType.SetSJElecZHWG1
                    Case "00C8"
                        Mv.DataType = CommandType.SetSJElecZHWG2
                    Case "00D2"
                        Mv.DataType = CommandType.SetSJElec4XX
                    Case "00DA"
                        Mv.DataType = CommandType.SetSJElecWG
                    Case "00DE"
                        Mv.DataType = CommandType.SetSJElecYG
                End Select
                Return Mv
            Else
                ' Any other accepted function byte, including 2, yields Nothing.
                Return Nothing
            End If
        End If
    End Function

    ''''''''''''''''''''开关量部份''''''''''''''''''''''''''''
    Public Function ReadSwitchState0(ByVal Addr As Integer) As Byte()
        ' Reads 3 words at &H1A, the block SetSwitchState0 writes; the 11-byte reply is decoded
        ' only when CommandName holds the matching label. AddCrc appends the checksum in place of
        ' the inline steps used above.
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H1A
        Arr(4) = &H0
        Arr(5) = &H3
        Return AddCrc(Arr)
    End Function

    ''' <summary>
    ''' Writes 3 words (6 bytes) at &amp;H1A: a flag byte, a switch byte, three timer bytes and a
    ''' zero pad, the reverse of DealData's length-11 decode.
    ''' </summary>
    Public Function SetSwitchState0(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Arr(12) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H1A
        Arr(4) = &H0
        Arr(5) = &H3
        Arr(6) = &H6
        Dim Str As String = ""
        Dim i As Integer
        ' The flag byte's eight characters are DpType ("10" or "00"), Yxkzsn, two zeros, then
        ' switches 0 to 2: with DpType and Yxkzsn set and switches 0 and 2 on, the text is
        ' "10100101", split into "1010" and "0101" for BCDToHex.
        If mv.DpType Then
            Str = "10"
        Else
            Str = "00"
        End If
        If mv.Yxkzsn Then
            Str = Str & "1"
        Else
            Str = Str & "0"
        End If
        Str = Str & "00"
        For i = 0 To 2
            If mv.IsAllowParaSwitch(i) Then
                Str = Str & "1"
            Else
                Str = Str & "0"
            End If
        Next
        Arr(7) = Val("&H" & BCDToHex(Left(Str, 4)) & BCDToHex(Right(Str, 4)) & "&")
        Str = ""
        ' Switches 3 to 10 fill the second byte in order, switch 3 first.
        For i = 3 To 10
            If mv.IsAllowParaSwitch(i) Then
                Str = Str & "1"
            Else
                Str = Str & "0"
            End If
        Next
        Arr(8) = Val("&H" & BCDToHex(Left(Str, 4)) & BCDToHex(Right(Str, 4)) & "&")
        ' Timer values are rounded to whole numbers by Format with pattern 0 and stored as bytes,
        ' so each must lie within 0-255.
        Arr(9) = Format(Val(mv.CfTimer), 0)
        Arr(10) = Format(Val(mv.FwTimer), 0)
        Arr(11) = Format(Val(mv.McTimer), 0)
        ' Pads the third word so the payload matches the declared 6 bytes.
        Arr(12) = 0
        Return AddCrc(Arr)
    End Function
    ''' <summary>
    ''' Same request as ReadSwitchState0, but at &amp;H1D, three words higher.
    ''' </summary>
    Public Function ReadSwitchState1(ByVal Addr As Integer) As Byte()
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H1D
        Arr(4) = &H0
        Arr(5) = &H3
        Return AddCrc(Arr)
    End Function
    ''' <summary>
    ''' Same layout as SetSwitchState0, written at &amp;H1D; DealData maps the echoed start "001D"
    ''' to SetSwitchState1.
    ''' </summary>
    Public Function SetSwitchState1(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Arr(12) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H1D
        Arr(4) = &H0
        Arr(5) = &H3
        Arr(6) = &H6
        Dim Str As String = ""
        Dim i As Integer
        If mv.DpType Then
            Str = "10"
        Else
            Str = "00"
        End If
        If mv.Yxkzsn Then
            Str = Str & "1"
        Else
            Str = Str & "0"
        End If
        Str = Str & "00"
        For i = 0 To 2
            If mv.IsAllowParaSwitch(i) Then
                Str = Str & "1"
            Else
                Str = Str & "0"
            End If
        Next
        Arr(7) = Val("&H" & BCDToHex(Left(Str, 4)) & BCDToHex(Right(Str, 4)) & "&")
        Str = ""
        For i = 3 To 10
            If mv.IsAllowParaSwitch(i) Then
                Str = Str & "1"
            Else
                Str = Str & "0"
            End If
        Next
        Arr(8) = Val("&H" & BCDToHex(Left(Str, 4)) & BCDToHex(Right(Str, 4)) & "&")
        Arr(9) = Format(Val(mv.CfTimer), 0)
        Arr(10) = Format(Val(mv.FwTimer), 0)
        Arr(11) = Format(Val(mv.McTimer), 0)
        Arr(12) = 0
        Return AddCrc(Arr)
    End Function
    ''' <summary>
    ''' Reads &amp;H16 = 22 words from &amp;H20, spanning the upper block at &amp;H20 and the lower
    ''' block at &amp;H2B; the 49-byte reply goes to DealData's length-49 case.
    ''' </summary>
    Public Function ReadSwitchLimit(ByVal Addr As Integer) As Byte()
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H3
        Arr(2) = &H0
        Arr(3) = &H20
        Arr(4) = &H0
        Arr(5) = &H16
        Return AddCrc(Arr)
    End Function
    ''' <summary>
    ''' Writes 11 words (&amp;H16 = 22 bytes, Arr(7) to Arr(28)) at &amp;H20, one big-endian word
    ''' per limit, by inverting DealData's length-49 formulas with the U0, I0, Ubb and Ibb stored in
    ''' mv.
    ''' </summary>
    Public Function SetSwitchUpperLimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Arr(28) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H20
        Arr(4) = &H0
        Arr(5) = &HB
        Arr(6) = &H16
        ' i stays 1, so every product with it leaves the value unchanged.
        Dim i As Double = 1
        Dim t As Double
        Dim vol As Double
        ' Under this flag the first six limits are sent as magnitudes, while limits 6, 7 and 9
        ' keep their sign: Hex of a negative value gives two's-complement digits, and keeping the
        ' last four gives the 16-bit form, so -1 is sent as FFFF.
        If mv.Bjsxxsjclfs Then '为双位符
            ' Int(x / 256) and x Mod 256 split the rounded word: 100 V with U0 250 and Ubb 1 gives
            ' 4000, sent as 15 and 160, which DealData turns back into 4000 × 250 / 10000 = 100.
            Arr(7) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(0))) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(8) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(0))) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(9) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(1))) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(10) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(1))) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(11) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(2))) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(12) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(2))) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(13) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(3))) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(14) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(3))) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(15) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(4))) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(16) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(4))) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(17) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(5))) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(18) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(5))) / mv.I0 / mv.Ibb * 10000) Mod 256
            vol = i * 65535 * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            ' Dividing by U0, Ubb, I0, Ibb and 3 equals dividing by the vol product of the other
            ' branch, but here the value keeps its sign.
            t = i * Val(mv.SwitchParaWarnUpperLimit(6)) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000 / 3 '无功
            Dim Str As String = Right("0000" & Hex(t), 4)
            Arr(19) = Val("&H" & Left(Str, 2) & "&")
            Arr(20) = Val("&H" & Right(Str, 2) & "&")
            t = i / 3 * Val(mv.SwitchParaWarnUpperLimit(7)) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000 '视在
            Arr(21) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(22) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
            t = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(8))) / 3 / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000) '功率因数
            Arr(23) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(24) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
            ' Power factor is multiplied by 10000 and frequency, below, by 100, the inverse of the
            ' decode; frequency and limit 8 go through Math.Abs and CLng, so they are sent as
            ' rounded magnitudes.
            t = i * Val(mv.SwitchParaWarnUpperLimit(9)) * 10000  '有功功率
            Arr(25) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(26) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
            t = CLng(i * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(10))) * 100) '频率
            Arr(27) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(28) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
        Else
            ' vol is the same 3 × U0 × Ubb × I0 × Ibb that DealData uses as PHz for limits 6 to 8.
            vol = i * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            ' In this branch each scaled word must lie within 0-65535; a negative or larger value
            ' produces a byte outside 0-255, which cannot be stored.
            Arr(7) = Int(CLng(Val(mv.SwitchParaWarnUpperLimit(0)) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(8) = CLng(Val(mv.SwitchParaWarnUpperLimit(0)) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(9) = Int(CLng(Val(mv.SwitchParaWarnUpperLimit(1)) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(10) = CLng(Val(mv.SwitchParaWarnUpperLimit(1)) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(11) = Int(CLng(Val(mv.SwitchParaWarnUpperLimit(2)) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(12) = CLng(Val(mv.SwitchParaWarnUpperLimit(2)) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(13) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(3)) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(14) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(3)) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(15) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(4)) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(16) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(4)) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(17) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(5)) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(18) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(5)) / mv.I0 / mv.Ibb * 10000) Mod 256
            ' Limits 6 to 8 are divided by vol; limit 9 is multiplied by 10000 and limit 10 by
            ' 100, matching DealData's / 10000 and / 100.
            Arr(19) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(6)) / vol * 10000) / 256)
            Arr(20) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(6)) / vol * 10000) Mod 256
            Arr(21) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(7)) / vol * 10000) / 256)
            Arr(22) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(7)) / vol * 10000) Mod 256
            Arr(23) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(8)) / vol * 10000) / 256)
            Arr(24) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(8)) / vol * 10000) Mod 256
            Arr(25) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(9)) * 10000) / 256)
            Arr(26) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(9)) * 10000) Mod 256
            Arr(27) = Int(CLng(i * Val(mv.SwitchParaWarnUpperLimit(10)) * 100) / 256)
            Arr(28) = CLng(i * Val(mv.SwitchParaWarnUpperLimit(10)) * 100) Mod 256
        End If
        Return AddCrc(Arr)
    End Function
    ''' <summary>
    ''' Same encoding as SetSwitchUpperLimit, applied to the lower limits and written at &amp;H2B,
    ''' the 11 words after the upper block.
    ''' </summary>
    Public Function SetSwitchLowerLimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim Arr(28) As Byte
        Arr(0) = Addr
        Arr(1) = &H10
        Arr(2) = &H0
        Arr(3) = &H2B
        Arr(4) = &H0
        Arr(5) = &HB
        Arr(6) = &H16
        Dim i As Double = 1
        Dim t As Double
        Dim vol As Double
        If mv.Bjsxxsjclfs Then '为双位符
            Arr(7) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(0))) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(8) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(0))) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(9) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(1))) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(10) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(1))) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(11) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(2))) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(12) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(2))) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(13) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(3))) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(14) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(3))) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(15) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(4))) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(16) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(4))) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(17) = Int(CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(5))) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(18) = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(5))) / mv.I0 / mv.Ibb * 10000) Mod 256
            vol = i * 65535 * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            t = i * Val(mv.SwitchParaWarnLowerLimit(6)) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000 / 3 '无功
            Dim Str As String = Right("0000" & Hex(t), 4)
            Arr(19) = Val("&H" & Left(Str, 2) & "&")
            Arr(20) = Val("&H" & Right(Str, 2) & "&")
            t = i / 3 * Val(mv.SwitchParaWarnLowerLimit(7)) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000 '视在
            Arr(21) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(22) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
            t = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(8))) / 3 / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000) '功率因数
            Arr(23) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(24) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
            t = i * Val(mv.SwitchParaWarnLowerLimit(9)) * 10000  '有功功率
            Arr(25) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(26) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
            t = CLng(i * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(10))) * 100) '频率
            Arr(27) = Val("&H" & Left(Right("0000" & Hex(t), 4), 2) & "&")
            Arr(28) = Val("&H" & Right(Right("0000" & Hex(t), 4), 2) & "&")
        Else

            vol = i * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            Arr(7) = Int(CLng(Val(mv.SwitchParaWarnLowerLimit(0)) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(8) = CLng(Val(mv.SwitchParaWarnLowerLimit(0)) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(9) = Int(CLng(Val(mv.SwitchParaWarnLowerLimit(1)) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(10) = CLng(Val(mv.SwitchParaWarnLowerLimit(1)) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(11) = Int(CLng(Val(mv.SwitchParaWarnLowerLimit(2)) / mv.U0 / mv.Ubb * 10000) / 256)
            Arr(12) = CLng(Val(mv.SwitchParaWarnLowerLimit(2)) / mv.U0 / mv.Ubb * 10000) Mod 256
            Arr(13) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(3)) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(14) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(3)) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(15) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(4)) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(16) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(4)) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(17) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(5)) / mv.I0 / mv.Ibb * 10000) / 256)
            Arr(18) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(5)) / mv.I0 / mv.Ibb * 10000) Mod 256
            Arr(19) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(6)) / vol * 10000) / 256)
            Arr(20) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(6)) / vol * 10000) Mod 256
            Arr(21) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(7)) / vol * 10000) / 256)
            Arr(22) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(7)) / vol * 10000) Mod 256
            Arr(23) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(8)) / vol * 10000) / 256)
            Arr(24) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(8)) / vol * 10000) Mod 256
            Arr(25) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(9)) * 10000) / 256)
            Arr(26) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(9)) * 10000) Mod 256
            Arr(27) = Int(CLng(i * Val(mv.SwitchParaWarnLowerLimit(10)) * 100) / 256)
            Arr(28) = CLng(i * Val(mv.SwitchParaWarnLowerLimit(10)) * 100) Mod 256
        End If
        Return AddCrc(Arr)
    End Function
    ''' <summary>
    ''' The function byte is index + 1, so index 0 sends function 1, whose reply DealData passes to
    ''' DealReadSwitch; two units are requested from address 0.
    ''' </summary>
    Public Function ReadYaoXin(ByVal Addr As Byte, ByVal index As Integer) As Byte()
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = index + 1
        Arr(2) = &H0
        Arr(3) = &H0
        Arr(4) = &H0
        Arr(5) = &H2
        Return AddCrc(Arr)
    End Function


    ''' <summary>
    ''' Sends function 5 with index as a big-endian two-byte address, followed by 255 then 0 for on,
    ''' or 0 then 0 for off; DealData recognises the reply by its function byte alone. index must be
    ''' below 65536 so both bytes fit.
    ''' </summary>
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal index As Integer, ByVal IsOn As Boolean) As Byte()
        Dim Arr(5) As Byte
        Arr(0) = Addr
        Arr(1) = &H5
        Arr(2) = index \ 256
        Arr(3) = index Mod 256
        If IsOn Then
            Arr(4) = 255
        Else
            Arr(4) = 0
        End If
        Arr(5) = 0
        Return AddCrc(Arr)

    End Function

    ''' <summary>
    ''' Holds one decoded reply, or the settings a Set method will encode. The defaults U0 250, I0
    ''' 5, Ubb 1 and Ibb 1 keep the limit writes from dividing by zero before a search or parameter
    ''' read has filled them.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        Public U0 As Integer = 250
        ''' <summary>
        ''' Integer, so an I0 decoded in tenths from the search reply is rounded when stored.
        ''' </summary>
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public ModType As String = ""
        ''' <summary>
        ''' Stays 0, a value no CommandType member uses, when DealData cannot identify the reply.
        ''' </summary>
        Public DataType As CommandType
        Public GatherTime As String
        ''' <summary>
        ''' DealData fills it with label-to-"value,unit,timestamp" text; SetDN instead reads it as
        ''' label-to-number text, in insertion order.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        Public BtlIndex As Integer
        Public VerfyIndex As Integer
        ''' <summary>
        ''' Word from parameter bytes 13-14, written back by SetPara at the same offset.
        ''' </summary>
        Public MCData As Integer
        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean
        ''' <summary>
        ''' Six bit characters, the low six bits of parameter byte 12.
        ''' </summary>
        Public ZXStr As String
        ''' <summary>
        ''' Bare formatted numbers, in the same order as ValueHsh, filled by the energy block reads.
        ''' </summary>
        Public DNArr As New ArrayList
        ''' <summary>
        ''' Four hex digits, which SetPara parses back with an "&amp;h" prefix.
        ''' </summary>
        Public PANID As String
        Public SC As String
        Public DataUpdateTime As Double
        Public AutoUploadTimer As Double
        Public SetCalNum As Double
        Public Jzyxbjzdsc As Boolean = False
        Public Jzkglbwzdsc As Boolean = False
        ''' <summary>
        ''' Selects the signed encoding in the limit writes; DealData never sets it on the values it
        ''' returns.
        ''' </summary>
        Public Bjsxxsjclfs As Boolean = False
        Public DpType As Boolean = False
        Public Yxkzsn As Boolean = True
        Public Kglscfxms As Boolean = True
        Public ArrSwitchState() As Byte
        ''' <summary>
        ''' Eleven slots, 0 to 10: slots 0-2 come from the flag byte and slots 3-10 from the switch
        ''' byte.
        ''' </summary>
        Public IsAllowParaSwitch(10) As Boolean
        Public CfTimer As Double
        Public FwTimer As Double
        Public McTimer As Double
        ''' <summary>
        ''' Indices 0-2 are voltages and 3-5 currents; 6-10 are the quantities noted in DealData's
        ''' length-49 case, with 9 scaled by 10000 and 10 by 100 on the wire.
        ''' </summary>
        Public SwitchParaWarnUpperLimit(10) As Double
        Public SwitchParaWarnLowerLimit(10) As Double
    End Class

    ''' <summary>
    ''' Values stored in ModuleValue.DataType; no member is 0, so a DataType never assigned stands
    ''' apart from every decoded kind.
    ''' </summary>
    Public Enum CommandType As Integer
        SearchData = 1
        ReadDcs = 2
        ReadElec = 3
        ReadDCSSJ = 4
        ReadElecSJ = 5
        ReadSJEelcZHYG = 6
        ReadSJElecZXYG = 7
        ReadSJElecFXYG = 8
        ReadSJElecZHWG1 = 9
        ReadSJElecZHWG2 = 10
        ReadSJElec4XX = 11
        ReadSJElecWG = 12
        ReadSJElecYG = 13
        ReadPara = 14
        SetPara = 15
        SetSJEelcZHYG = 16
        SetSJElecZXYG = 17
        SetSJElecFXYG = 18
        SetSJElecZHWG1 = 19
        SetSJElecZHWG2 = 20
        SetSJElec4XX = 21
        SetSJElecWG = 22
        SetSJElecYG = 23
        ReadSwitchState0 = 25
        SetSwitchState0 = 26
        ReadSwitchState1 = 27
        SetSwitchState1 = 28
        ReadSwitchLimit = 29
        SetSwitchUpperLimit = 30
        SetSwitchLowerLimit = 31
        SetAOOMode = 32
        ReadAOOSetValue = 33
        SetAOOValue = 34
        ReadBasicPara2 = 35
        ReadI = 36
        ClearI = 37
        ClearWarnRecord = 38
        ReadYaoXinIn = 39
        ReadYaoXinOut = 40
        SetSwitchState = 41
    End Enum
End Class
