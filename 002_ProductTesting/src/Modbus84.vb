''' <summary>
''' Builds Modbus RTU request frames for a device that reports voltages, currents, power and energy
''' readings, and decodes the device's replies into ModuleValue objects. Most builders fill the
''' address, function code, register and data bytes, run LocalData.CRC over them and append the
''' result low byte first. Two builders pass the unchecked frame to LocalData.AddCrc instead.
''' DealData is the decoding entry point: once LocalData.JudgeCheck accepts a frame, it branches on
''' the function code and, for function 3, on the reply length, which follows from the register
''' count requested. Because several reads produce the same length, the shared LocalData.CommandName
''' must name the pending request before its reply is decoded, and several branches clear it
''' afterward.
''' </summary>
Public Class Modbus84

    '''  <summary>
    ''' 搜索单个设备
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Function 3 request with start register 0 in bytes 2-3 and count &H6F (111 registers) in
        ' bytes 4-5. The reply is 3 header bytes, 222 data bytes and 2 CRC bytes, 227 in all,
        ' which is the length DealData treats as a search reply.
        Dim CmdData(5) As Byte
        ' Addr is narrowed to a Byte, so it must be 0 to 255 to fit.
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H0
        CmdData(4) = &H0
        CmdData(5) = &H6F
        Dim T As String
        ' LocalData.CRC runs over the six request bytes only, before the array grows, so the CRC
        ' bytes are never part of their own check.
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        ' Hex gives no leading zeros, so the value is padded to four digits and cut to the last
        ' four. For example, a CRC of &H1A2 becomes "01A2", giving Code1 = &H01 (high) and Code2 =
        ' &HA2 (low).
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ' ReDim Preserve keeps bytes 0-5 and adds two slots. Code2 goes first, so the example
        ' frame ends A2 01, the low-byte-first order Modbus RTU uses. Every builder here that
        ' calls LocalData.CRC appends its result this way.
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function


    ''' <summary>
    ''' Tags that DealData stores in ModuleValue.DataType so callers can tell which reply was
    ''' decoded. The numbers are internal and are neither Modbus function codes nor register
    ''' addresses. A new ModuleValue has DataType 0, which matches no member, and DealData returns
    ''' it that way when no branch recognises the reply.
    ''' </summary>
    Public Enum CommandType
        SearchData = 1
        ReadOutBB = 2
        ReadOutU = 3
        SetOutI = 4
        SetOutBB = 5
        SetOutU = 6
        ReadPara = 7
        SetPara = 8
        ReadData = 9
        ClearElec = 10
        ReadSwitchStateOUT = 11
        ReadState = 12
        ReadOutDataI = 13
        ReadOutDataP = 14
        ReadOutDataQ = 15
        ReadOutDataS = 16
        ReadOutDataPF = 17
        ReadOutDataYG = 18
        ReadOutDataWG = 19
        ReadOutDataZP = 20
        ReadOutDataZQ = 21
        ReadOutDataZS = 22
        ReadOutDataZPF = 23
        ReadOutDataZYG = 24
        ReadOutDataZWG = 25
        ReadCBB = 26
        SetCBB = 27
        ReadOutI = 28
        SetSwitchStateOut = 29
        SetTime = 30
        ReadColdData1 = 31
        ReadColdData2 = 32
        ReadInU0 = 33
        ReadInUbb = 34
        SetInU0 = 35
        SetInUbb = 36
        ReadTime = 37
        ReadSwitchState = 38
        ReadMC = 39
        ReadState_ZT = 40
        SetMC = 41
    End Enum
    '''  <summary>
    ''' 设置开出电流
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Mv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetOutI(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Function &H10 write of 84 registers starting at register 2. Bytes 4-5 hold the count 84
        ' and byte 6 the byte count 168, so the 7 header bytes and 168 data bytes fill the
        ' 175-byte array. Registers 2 to 85 are where DealData reads OutI in tenths from the
        ' 227-byte search reply.
        Dim CmdData(174) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H2
        CmdData(4) = 0
        CmdData(5) = 84
        CmdData(6) = 168
        For i As Integer = 0 To 83


            ' Each OutI string is parsed with Val and split high byte first. For example, "1234"
            ' gives 1234 \ 256 = 4 and 1234 Mod 256 = 210, so the bytes are 04 D2. Values must
            ' stay within 0 to 65535 for the high byte to fit, and non-numeric text parses as 0.
            CmdData(7 + 2 * i) = Val(Mv.OutI(i)) \ 256
            CmdData(8 + 2 * i) = Val(Mv.OutI(i)) Mod 256

        Next

        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ' The CRC covers all 175 bytes and lands at indexes 175 and 176, giving a 177-byte frame.
        ReDim Preserve CmdData(176)
        CmdData(175) = Code2
        CmdData(176) = Code1
        Return CmdData
    End Function


    '''  <summary>
    ''' 读出线电流
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadOutBB(ByVal Addr As Integer) As Byte()
        ' Reads 84 registers from &H6F. The reply is 3 + 168 + 2 = 173 bytes, and DealData decodes
        ' it as OutIbb only when LocalData.CommandName is "读出线变比", because other 84-value reads
        ' return the same length.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H6F
        CmdData(4) = &H0
        CmdData(5) = 84
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function

    '''  <summary>
    ''' 读出线电流量程
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadOutU(ByVal Addr As Integer) As Byte()
        ' Reads 14 registers (&HE) from &HD2. The 3 + 28 + 2 = 33-byte reply is the only length
        ' DealData maps to ReadOutU, and its 28 bytes unpack into the 84 OutU entries.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &HD2
        CmdData(4) = &H0
        CmdData(5) = &HE
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function
    '''  <summary>
    ''' 读进线电压量程 及电流量程
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadInU0(ByVal Addr As Integer) As Byte()
        ' Reads registers 0 and 1. The 9-byte reply has the same length as ReadInUbb's, so
        ' DealData needs LocalData.CommandName to tell them apart, and it divides both values by
        ' 10.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H0
        CmdData(4) = &H0
        CmdData(5) = &H2
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function
    '''  <summary>
    ''' 读进线电压变比 及电流变比
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadInUbb(ByVal Addr As Integer) As Byte()
        ' Reads registers &H6D and &H6E, the pair SetInUbb writes. The same pair also appears at
        ' bytes 221-224 of the search reply, since register 109 starts at byte 3 + 2 × 109 = 221.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H6D
        CmdData(4) = &H0
        CmdData(5) = &H2
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function

    ''' <summary>
    ''' Reads the single register &amp;H63 that SetMC writes. DealData decodes the 7-byte reply as
    ''' MCtypeIndex only when LocalData.CommandName is "读脉冲".
    ''' </summary>
    Public Function ReadMC(ByVal Addr As Integer) As Byte()
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H63
        CmdData(4) = &H0
        CmdData(5) = &H1
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function

    ''' <summary>
    ''' Reads three registers from &amp;H56: six bytes for year, month, day, hour, minute and
    ''' second, in the order SetTime writes them. DealData decodes the 11-byte reply when
    ''' LocalData.CommandName is "读时钟".
    ''' </summary>
    Public Function ReadTime(ByVal Addr As Integer) As Byte()
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H56
        CmdData(4) = &H0
        CmdData(5) = &H3
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function
    '''  <summary>
    ''' 读出线电流变比
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadCBB(ByVal Addr As Integer) As Byte()
        ' Reads register &HC3, the one SetCBB writes. DealData turns only the low four bits of the
        ' reply's low byte back into IsCbb.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &HC3
        CmdData(4) = &H0
        CmdData(5) = &H1
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function

    ''' <summary>
    ''' Writes one register at &amp;HC3 with byte count 2. The high data byte CmdData(7) stays 0,
    ''' and only CmdData(8) carries the four flags.
    ''' </summary>
    Public Function SetCBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim CmdData(8) As Byte
        Dim TempStr As String = ""
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &HC3
        CmdData(4) = &H0
        CmdData(5) = 1
        CmdData(6) = 2


        ' Each flag is prepended, so after the loop the string reads IsCbb(3) IsCbb(2) IsCbb(1)
        ' IsCbb(0). For example, flags True, False, False, True for indexes 0-3 give "1001".
        ' IsCbb(0) is therefore the rightmost character, matching DealData, which reads IsCbb(0)
        ' from the fourth character of the decoded digit.
        For i As Integer = 0 To 3
            If Mv.IsCbb(i) = True Then
                TempStr = "1" & TempStr
            Else
                TempStr = "0" & TempStr
            End If
        Next
        ' The "&H" prefix makes the implicit String-to-Byte conversion parse LocalData.BCDToHex's
        ' result as hexadecimal. The result must stay within FF to fit the byte.
        CmdData(8) = "&H" & LocalData.BCDToHex(TempStr)
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(10)
        CmdData(9) = Code2
        CmdData(10) = Code1
        Return CmdData
    End Function

    ''' <summary>
    ''' Writes the three registers at &amp;H56 as six data bytes, one per time field.
    ''' </summary>
    Public Function SetTime(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        Dim CmdData(12) As Byte
        Dim TempStr As String = ""
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H56
        CmdData(4) = &H0
        CmdData(5) = 3
        CmdData(6) = 6

        ' Each field string is read as hexadecimal, so the text "24" becomes byte &H24, not 24.
        ' This mirrors DealData, which turns each clock byte back into two hex digits. Fields must
        ' therefore be at most two hex digits to fit a byte.
        CmdData(7) = "&H" & Mv.Year
        CmdData(8) = "&H" & Mv.Month
        CmdData(9) = "&H" & Mv.Day
        CmdData(10) = "&H" & Mv.Hour
        CmdData(11) = "&H" & Mv.Minute
        CmdData(12) = "&H" & Mv.Second
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(14)
        CmdData(13) = Code2
        CmdData(14) = Code1
        Return CmdData
    End Function

    '''  <summary>
    ''' 设置读出线功率
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetOutBB(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes the 84 registers from &H6F that ReadOutBB reads. It uses the same 175-byte layout
        ' and high-byte-first split as SetOutI, but takes its values from OutIbb.
        Dim CmdData(174) As Byte

        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H6F
        CmdData(4) = &H0
        CmdData(5) = 84
        CmdData(6) = 168
        For i As Integer = 0 To 83

            CmdData(7 + 2 * i) = Val(Mv.OutIbb(i)) \ 256
            CmdData(8 + 2 * i) = Val(Mv.OutIbb(i)) Mod 256

        Next

        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(176)
        CmdData(175) = Code2
        CmdData(176) = Code1
        Return CmdData
    End Function

    '''  <summary>
    ''' 设置进线电压量程 及电流量程
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetInU0(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes registers 0 and 1: U0 in bytes 7-8 and I0 in bytes 9-10, each high byte first.
        ' DealData divides these registers by 10 when it reads them back.
        Dim CmdData(10) As Byte
        Dim TempStr As String = ""
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H0
        CmdData(4) = &H0
        CmdData(5) = &H2
        CmdData(6) = &H4
        ' For example, U0 = 250 gives bytes 00 FA.
        CmdData(7) = Val(Mv.U0) \ 256
        CmdData(8) = Val(Mv.U0) Mod 256
        CmdData(9) = Val(Mv.I0) \ 256
        CmdData(10) = Val(Mv.I0) Mod 256
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(12)
        CmdData(11) = Code2
        CmdData(12) = Code1
        Return CmdData
    End Function
    '''  <summary>
    ''' 设置进线电压变比 及 电流变比
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetInUbb(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Same layout as SetInU0 but at register &H6D, carrying Ubb and then Ibb. DealData reads
        ' these two registers back without scaling.
        Dim CmdData(10) As Byte
        Dim TempStr As String = ""
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H6D
        CmdData(4) = &H0
        CmdData(5) = &H2
        CmdData(6) = &H4
        CmdData(7) = Val(Mv.Ubb) \ 256
        CmdData(8) = Val(Mv.Ubb) Mod 256
        CmdData(9) = Val(Mv.Ibb) \ 256
        CmdData(10) = Val(Mv.Ibb) Mod 256
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(12)
        CmdData(11) = Code2
        CmdData(12) = Code1
        Return CmdData
    End Function

    '''  <summary>
    ''' 设置计量参数
    ''' </summary>
    Public Function SetMC(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes MCtypeIndex as one register at &H63. ReadMC's reply returns the full register,
        ' but the 29-byte parameter reply keeps only its low byte.
        Dim CmdData(8) As Byte
        Dim TempStr As String = ""
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H63
        CmdData(4) = &H0
        CmdData(5) = 1
        CmdData(6) = 2
        CmdData(7) = Val(Mv.MCtypeIndex) \ 256
        CmdData(8) = Val(Mv.MCtypeIndex) Mod 256
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(10)
        CmdData(9) = Code2
        CmdData(10) = Code1
        Return CmdData
    End Function


    ''' <summary>
    ''' Writes 14 registers from &amp;HD2: the 28 data bytes (byte count &amp;H1C) that ReadOutU
    ''' returns, with three OutU entries packed into each byte.
    ''' </summary>
    Public Function SetOutU(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()

        Dim CmdData(34) As Byte
        Dim TempStr As String = ""
        ' Any exception inside is caught and ignored, and the function then ends without a Return,
        ' so the caller receives Nothing instead of a frame.
        Try
            CmdData(0) = Addr '默认地址1
            CmdData(1) = &H10 '功能码
            CmdData(2) = &H0
            CmdData(3) = &HD2
            CmdData(4) = &H0
            CmdData(5) = &HE
            CmdData(6) = &H1C
            ' Byte i takes OutU(3i+2), OutU(3i+1) and OutU(3i), in that order, so entries 0 to 83
            ' fill all 28 bytes.
            For i As Integer = 0 To 27
                Dim TempStr2 As String = "00"
                ' TempStr2 starts as "00" and gains the last two characters of LocalData.ZHuanHuan
                ' for each of the three entries, for eight characters in all. Positions 3-4 come
                ' from OutU(3i+2), 5-6 from OutU(3i+1) and 7-8 from OutU(3i). DealData's 33-byte
                ' branch reads the same positions back.
                For j As Integer = 2 + 3 * i To 0 + 3 * i Step -1
                    TempStr2 = TempStr2 & Microsoft.VisualBasic.Right(LocalData.ZHuanHuan(Mv.OutU(j)), 2)

                Next
                ' The left and right four-character halves each go through LocalData.BCDToHex. The
                ' two results are joined after "&H" to form the high and low hex digit of the data
                ' byte.
                CmdData(7 + i) = "&H" & LocalData.BCDToHex(Microsoft.VisualBasic.Left(TempStr2, 4)) & LocalData.BCDToHex(Microsoft.VisualBasic.Right(TempStr2, 4))
            Next


            Dim T As String
            Dim CRC1 As Long = LocalData.CRC(CmdData)
            T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
            Dim Code1 As Byte
            Code1 = Val("&H" & T.Substring(0, 2))
            Dim Code2 As Byte
            Code2 = Val("&H" & T.Substring(2, 2))
            ReDim Preserve CmdData(36)
            CmdData(35) = Code2
            CmdData(36) = Code1
            Return CmdData
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reads 65 registers (&amp;H41) from &amp;H012C. DealData decodes the 3 + 130 + 2 = 135-byte
    ''' reply into labelled voltage, frequency, current, power, power factor and energy strings.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H1
        CmdData(3) = &H2C
        CmdData(4) = &H0
        CmdData(5) = &H41
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function

    '''  <summary>
    ''' 参数读取
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadPara(ByVal Addr As Integer)
        ' Declared without an As clause, so it returns an Object holding the Byte array. It reads
        ' 12 registers, &H63 through &H6E, which covers the values SetMC, SetPara and SetInUbb
        ' write; the reply is 3 + 24 + 2 = 29 bytes.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H63
        CmdData(4) = &H0
        CmdData(5) = &HC
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return (CmdData)
    End Function

    '''  <summary>
    ''' 设置参数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetPara(ByVal Addr As Integer, ByVal MV As ModuleValue) As Byte()
        ' Writes 9 registers (18 bytes) from &H64: the device address, then four two-register
        ' groups, one for each index 0-3 of BtlIndex and VerfyIndex. In group i, byte 9+4i stays
        ' 0, byte 10+4i holds BtlIndex(i) + 2, byte 11+4i holds the number 8, and byte 12+4i holds
        ' a parity flag of &H10, &H20 or &H40.
        Dim CmdData(24) As Byte
        Dim TempStr As String = ""
        Dim TempStr2 As String = ""
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H10 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H64
        CmdData(4) = &H0
        CmdData(5) = 9
        CmdData(6) = 18
        CmdData(7) = Val(MV.Addr) \ 256
        CmdData(8) = Val(MV.Addr) Mod 256

        For i As Integer = 0 To 3
            ' DealData's 29-byte branch undoes the +2 offset by mapping stored codes 2-6 back to
            ' indexes 0-4. For example, BtlIndex 3 is sent as 5.
            CmdData(10 + 4 * i) = MV.BtlIndex(i) + 2

            ' Only indexes 0, 1 and 2 set TempStr. Any other value keeps the previous group's
            ' text. On the first group it leaves TempStr empty, and converting the empty Mid
            ' result to a Byte then fails.
            Select Case MV.VerfyIndex(i)
                Case 0
                    TempStr = "n,8,1"
                Case 1
                    TempStr = "o,8,1"
                Case 2
                    TempStr = "e,8,1"
            End Select

            ' Mid takes the third character of "n,8,1" and its variants, the "8", and the implicit
            ' conversion stores the number 8.
            CmdData(11 + 4 * i) = Mid(TempStr, 3, 1)
            TempStr2 = ""

            ' The parity letter chooses the flag text, which the "&H" prefix then turns into &H10,
            ' &H20 or &H40. DealData maps the same three values back to VerfyIndex 0, 1 and 2.
            If Microsoft.VisualBasic.Left(TempStr, 1) = "n" Then
                TempStr2 = "10"
            ElseIf Microsoft.VisualBasic.Left(TempStr, 1) = "o" Then
                TempStr2 = "20"
            ElseIf Microsoft.VisualBasic.Left(TempStr, 1) = "e" Then
                TempStr2 = "40"
            End If
            CmdData(12 + 4 * i) = "&H" & TempStr2
        Next


        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(26)
        CmdData(25) = Code2
        CmdData(26) = Code1
        Return CmdData
    End Function

    ''' <summary>
    ''' Function &amp;H75 with a fixed payload after the address. DealData recognises the device's
    ''' reply by that function code alone and reports ClearElec.
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer) As Byte()
        Dim CmdData(10) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H75 '功能码
        CmdData(2) = &H0
        CmdData(3) = &H1
        CmdData(4) = &H0
        CmdData(5) = &H2
        CmdData(6) = &H4
        CmdData(7) = 99
        CmdData(8) = &H35
        CmdData(9) = &H21
        CmdData(10) = &HFF
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(12)
        CmdData(11) = Code2
        CmdData(12) = Code1
        Return CmdData
    End Function

    '''  <summary>
    ''' 读继电器状态
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadSwitchState(ByVal Addr As Integer, ByVal GNM As Integer, SwitchNumber As Integer) As Byte()
        ' Generic read request with a caller-chosen function code GNM, start address 0, and
        ' SwitchNumber as the count, split high byte first. The checksum is left to
        ' LocalData.AddCrc, and whatever it returns is this function's result.
        Dim Result(5) As Byte
        Result(0) = Addr  '设备地址
        Result(1) = GNM
        Result(2) = &H0  '寄存器地址高
        Result(3) = &H0  '寄存器地址低
        Result(4) = SwitchNumber \ 256  '数量高
        Result(5) = SwitchNumber Mod 256 '数量低
        Return LocalData.AddCrc(Result)
    End Function


    ''' <summary>
    ''' Overload that reads the single register &amp;H016E with function 3. DealData decodes its
    ''' 7-byte reply as SwitchState when LocalData.CommandName is "读继电器状态".
    ''' </summary>
    Public Function ReadSwitchState(ByVal Addr As Integer) As Byte()
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H1
        CmdData(3) = &H6E
        CmdData(4) = &H0
        CmdData(5) = &H1
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function
    '''  <summary>
    ''' 指令组包 0506指令  
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="Index"></param>
    ''' <param name="IsOn"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal Index As Integer, ByVal IsOn As Boolean) As Byte()
        ' Function 5 (write single coil) frame. Index is the coil address, high byte first, and
        ' the value is &HFF00 to switch on or &H0000 to switch off, the two values Modbus defines
        ' for this function. DealData reports the device's echo as SetSwitchStateOut without
        ' checking its contents.
        Dim Cmd(5) As Byte
        Cmd(0) = Addr '默认地址1
        Cmd(1) = &H5 '功能码
        Cmd(2) = Index \ 256
        Cmd(3) = Index Mod 256
        If IsOn = True Then
            Cmd(4) = &HFF
        Else
            Cmd(4) = &H0
        End If
        Cmd(5) = &H0
        Return LocalData.AddCrc(Cmd)
    End Function
    '''  <summary>
    ''' 读总控状态
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadState_ZT(ByVal Addr As Integer) As Byte()
        ' Reads register &H012B. DealData decodes the 7-byte reply when LocalData.CommandName is
        ' "读取开关模块通讯状态", using only the low four bits of the reply's low byte.
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H1
        CmdData(3) = &H2B
        CmdData(4) = &H0
        CmdData(5) = &H1
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function


    ''' <summary>
    ''' Reads 24 registers (&amp;H18) from &amp;H016D. DealData unpacks the 3 + 48 + 2 = 53-byte
    ''' reply into the 175 State flags.
    ''' </summary>
    Public Function ReadState(ByVal Addr As Integer) As Byte()
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = &H1
        CmdData(3) = &H6D
        CmdData(4) = &H0
        CmdData(5) = &H18
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function


    Public Function ReadColdData1(ByVal Addr As Integer, ByVal count As Integer) As Byte()
        ' Function &H13 request with the count in bytes 2-3 and fixed bytes 4-7. DealData decodes
        ' the reply's timestamp, its total energy value and 84 more energy values.
        Dim CmdData(7) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H13 '功能码
        ' count becomes four hex digits, cut to the last four if longer, so only its low 16 bits
        ' are sent. For example, 300 gives "012C", which becomes bytes &H01 and &H2C.
        Dim Temp As String = Microsoft.VisualBasic.Right("0000" & Hex(count), 4)
        CmdData(2) = "&H" & Microsoft.VisualBasic.Left(Temp, 2)
        CmdData(3) = "&H" & Microsoft.VisualBasic.Right(Temp, 2)
        CmdData(4) = &H0
        CmdData(5) = &H0
        CmdData(6) = &H0
        CmdData(7) = &HAC
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        Dim T As String = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(9)
        CmdData(8) = Code2
        CmdData(9) = Code1
        Return CmdData
    End Function
    Public Function ReadColdData2(ByVal Addr As Integer, ByVal Year As Integer, ByVal Month As Integer, _
                                  ByVal day As Integer, ByVal hour As Integer) As Byte()
        ' Function &H12 request that selects a time slot by year, month, day and hour, followed by
        ' the same fixed trailing bytes as ReadColdData1.
        Dim CmdData(9) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H12 '功能码
        ' Each decimal number is written as if it were hex, so month 12 becomes byte &H12 (18).
        ' Values must be 0-99 to fit a byte; a four-digit year such as 2024 would give &H2024,
        ' which does not fit.
        CmdData(2) = "&H" & Year.ToString.Trim
        CmdData(3) = "&H" & Month.ToString.Trim
        CmdData(4) = "&H" & day.ToString.Trim
        CmdData(5) = "&H" & hour.ToString.Trim
        CmdData(6) = &H0
        CmdData(7) = &H0
        CmdData(8) = &H0
        CmdData(9) = &HAC
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        Dim T As String = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(11)
        CmdData(10) = Code2
        CmdData(11) = Code1
        Return CmdData
    End Function


    ''' <summary>
    ''' Generic function 3 read. Tempstr must be exactly four hex digits naming the start register;
    ''' for example, "006F" gives bytes &amp;H00 and &amp;H6F. Num is the register count and is
    ''' stored only in the low byte, so it must be 0-255.
    ''' </summary>
    Public Function ReadOutData(ByVal Addr As Integer, ByVal Tempstr As String, ByVal Num As Integer) As Byte()
        Dim CmdData(5) As Byte
        CmdData(0) = Addr '默认地址1
        CmdData(1) = &H3 '功能码
        CmdData(2) = "&H" & Microsoft.VisualBasic.Left(Tempstr, 2)
        CmdData(3) = "&H" & Microsoft.VisualBasic.Right(Tempstr, 2)
        CmdData(4) = &H0
        ' Num decides the reply length DealData sees: 28 gives 61 bytes, 56 gives 117, 84 gives
        ' 173 and 168 gives 341.
        CmdData(5) = Num
        Dim T As String
        Dim CRC1 As Long = LocalData.CRC(CmdData)
        T = Microsoft.VisualBasic.Right("0000" & Hex(CRC1), 4)
        Dim Code1 As Byte
        Code1 = Val("&H" & T.Substring(0, 2))
        Dim Code2 As Byte
        Code2 = Val("&H" & T.Substring(2, 2))
        ReDim Preserve CmdData(7)
        CmdData(6) = Code2
        CmdData(7) = Code1
        Return CmdData
    End Function

    ''' <summary>
    ''' Decodes one reply frame into a new ModuleValue and returns it. It returns Nothing when
    ''' LocalData.JudgeCheck rejects the frame, or when the function code is not 1, 3, 5, &amp;H10,
    ''' &amp;H12, &amp;H13 or &amp;H75.
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, _
                             ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim CL As New ModuleValue
        ' Readings go in as "value,unit,time" strings keyed by label, such as
        ' "220.00,V,<GatherTime>". Energy readings from the 135-byte reply go into ValueElecHsh
        ' instead.
        Dim ValueHsh As New Dictionary(Of String, String)  '装载数据
        Dim ValueElecHsh As New Dictionary(Of String, String)  '装载数据

        ' D is 1.0. Multiplying by it turns each byte expression into a Double before the large
        ' multiplications. In Integer arithmetic, Data(8) * 16777216 would overflow for any byte
        ' above &H7F; for example, &H80 * 16777216 = 2^31.
        Dim D As Double = 1
        Dim ua As Double = 0
        Dim ub As Double = 0
        Dim uc As Double = 0
        Dim TimeStr As String = ""
        Dim TempStr As String = ""
        Dim DnArr As New ArrayList
        Dim Tempstring As String = ""
        D = 1
        ' JudgeCheck gates all decoding, and a failed check returns Nothing from the final Else.
        If LocalData.JudgeCheck(Data) Then    '如果校验通过才进行数据分析
            ' Function 1 replies are identified by function code alone. DealReadSwitch is called
            ' with 1, which selects two switch states.
            If Data(1) = &H1 Then '读继电器状态
                CL.DataType = Modbus84.CommandType.ReadSwitchStateOUT
                CL.ArrSwitchState = DealReadSwitch(Data, 1)
                Return CL
            End If
            If Data(1) = &H5 Then  '设置继电器
                CL.DataType = Modbus84.CommandType.SetSwitchStateOut
                Return CL
            End If
            If Data(1) = &H13 Then '读冻结数据1
                CL.DataType = Modbus84.CommandType.ReadColdData1
                CL.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                ' Bytes 4-7 are shown as two hex digits each, so byte &H24 prints as "24". The
                ' time entry has an empty unit between its two commas.
                TimeStr = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "年" & Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & "月" & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & "日" & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & "时"
                TimeStr = TimeStr & ",," & CL.GatherTime
                ValueHsh.Add("时间", TimeStr)

                ' Four bytes form a big-endian unsigned value in hundredths; for example, 00 01 86
                ' A0 = 100000, formatted as "1000.00". The 84 further values follow at bytes 12 +
                ' 4j, so the frame must hold at least 348 bytes.
                TimeStr = Format(D * (D * Data(8) * 16777216 + D * Data(9) * 65536 + D * Data(10) * 256 + Data(11)) / 100, "#0.00")
                TimeStr = TimeStr & ",kWh," & CL.GatherTime
                ValueHsh.Add("进线总有功电能", TimeStr)


                For j As Integer = 0 To 83
                    TimeStr = Format(D * (D * Data(12 + 4 * j) * 16777216 + D * Data(13 + 4 * j) * 65536 + D * Data(14 + 4 * j) * 256 + Data(15 + 4 * j)) / 100, "#0.00")
                    TimeStr = TimeStr & ",kWh," & CL.GatherTime
                    ValueHsh.Add("出线第" & j + 1 & "路有功电能", TimeStr)
                Next


                CL.ValueHsh = ValueHsh

                Return CL
            End If


            ' Same layout and labels as the &H13 reply; only DataType differs.
            If Data(1) = &H12 Then '读冻结数据2
                CL.DataType = Modbus84.CommandType.ReadColdData2
                CL.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                TimeStr = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2) & "年" & Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2) & "月" & Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2) & "日" & Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2) & "时"
                TimeStr = TimeStr & ",," & CL.GatherTime
                ValueHsh.Add("时间", TimeStr)

                TimeStr = Format(D * (D * Data(8) * 16777216 + D * Data(9) * 65536 + D * Data(10) * 256 + Data(11)) / 100, "#0.00")
                TimeStr = TimeStr & ",kWh," & CL.GatherTime
                ValueHsh.Add("进线总有功电能", TimeStr)


                For j As Integer = 0 To 83
                    TimeStr = Format(D * (D * Data(12 + 4 * j) * 16777216 + D * Data(13 + 4 * j) * 65536 + D * Data(14 + 4 * j) * 256 + Data(15 + 4 * j)) / 100, "#0.00")
                    TimeStr = TimeStr & ",kWh," & CL.GatherTime
                    ValueHsh.Add("出线第" & j + 1 & "路有功电能", TimeStr)
                Next


                CL.ValueHsh = ValueHsh

                Return CL
            End If

            ' For function 3, the reply length (3 header bytes + 2 × register count + 2 CRC bytes)
            ' identifies the request, and LocalData.CommandName separates requests that produce
            ' the same length. If no branch matches, CL is still returned, with DataType 0.
            If Data(1) = &H3 Then
                Dim length As Integer
                length = Data.Length
                ' Seven bytes means one register: ReadCBB, ReadSwitchState(Addr), ReadMC and
                ' ReadState_ZT all produce this length. These branches leave CommandName set.
                If length = 7 Then
                    If LocalData.CommandName = "读乘电流变比" Then  '读取乘电流变比
                        CL.DataType = Modbus84.CommandType.ReadCBB
                        TempStr = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        ' Only the low hex digit of Data(4) is used. Its LocalData.ZHuanHuan
                        ' string is read from the fourth character back to the first for IsCbb(0)
                        ' to IsCbb(3), and the comparison with 1 converts each character to a
                        ' number.
                        TimeStr = LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(TempStr, 1))
                        For j As Integer = 0 To 3
                            If Mid(TimeStr, 4 - j, 1) = 1 Then
                                CL.IsCbb(j) = True
                            Else
                                CL.IsCbb(j) = False
                            End If
                        Next
                    End If

                    If LocalData.CommandName = "读继电器状态" Then '读取继电器状态
                        CL.DataType = Modbus84.CommandType.ReadSwitchStateOUT
                        CL.SwitchState = Data(4)

                    End If
                    If LocalData.CommandName = "读脉冲" Then  '读取脉冲
                        CL.DataType = Modbus84.CommandType.ReadMC
                        ' Unlike the 29-byte branch, which keeps only Data(4), this branch takes
                        ' the full register; for example, 00 02 gives 2.
                        CL.MCtypeIndex = D * Data(3) * 256 + Data(4)
                    End If

                    '读取开关模块通讯状态
                    If LocalData.CommandName = "读取开关模块通讯状态" Then  '读取开关模块通讯状态
                        CL.DataType = Modbus84.CommandType.ReadState_ZT
                        TempStr = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        TimeStr = LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(TempStr, 1))

                        ' Character 4 of the decoded low digit gives the first circuit and
                        ' character 3 the second. "0" stores 成功; anything else stores 失败.
                        If Mid(TimeStr, 4, 1) = "0" Then
                            CL.State_ZT1 = "成功"
                        Else
                            CL.State_ZT1 = "失败"
                        End If

                        If Mid(TimeStr, 3, 1) = "0" Then
                            CL.State_ZT2 = "成功"
                        Else
                            CL.State_ZT2 = "失败"
                        End If
                    End If
                End If


                ' Nine bytes means two registers, from ReadInU0 or ReadInUbb.
                If length = 9 Then
                    If LocalData.CommandName = "读进线电压量程电流量程" Then  '读取进线电压量程电流量程
                        CL.DataType = Modbus84.CommandType.ReadInU0
                        ' Ranges are stored in tenths: for example, 09 C4 = 2500, so U0 = 250. The
                        ' ratios in the next branch are taken unscaled.
                        CL.U0 = (D * Data(3) * 256 + Data(4)) / 10
                        CL.I0 = (D * Data(5) * 256 + Data(6)) / 10
                    End If

                    If LocalData.CommandName = "读进线电压变比电流变比" Then '读取进线电压变比电流变比
                        CL.DataType = Modbus84.CommandType.ReadInUbb
                        CL.Ubb = D * Data(3) * 256 + Data(4)
                        CL.Ibb = D * Data(5) * 256 + Data(6)
                    End If
                End If

                ' Eleven bytes means the three time registers. The branch runs only for "读时钟" and
                ' clears CommandName, so a later 11-byte reply needs the name set again.
                If length = 11 Then
                    If LocalData.CommandName = "读时钟" Then
                        LocalData.CommandName = ""
                        ' Each byte becomes two hex digits, the inverse of SetTime's "&H" parsing,
                        ' so byte &H24 reads back as "24".
                        CL.Year = Microsoft.VisualBasic.Right("00" & Hex(Data(3)), 2)
                        CL.Month = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                        CL.Day = Microsoft.VisualBasic.Right("00" & Hex(Data(5)), 2)
                        CL.Hour = Microsoft.VisualBasic.Right("00" & Hex(Data(6)), 2)
                        CL.Minute = Microsoft.VisualBasic.Right("00" & Hex(Data(7)), 2)
                        CL.Second = Microsoft.VisualBasic.Right("00" & Hex(Data(8)), 2)
                        CL.DataType = Modbus84.CommandType.ReadTime
                    End If
                End If

                ' 227 bytes is the 111-register reply to SearchSingleCmd, where byte 3 + 2r holds
                ' the high byte of register r. So Addr comes from register 100 (&H64), U0 and I0
                ' from registers 0 and 1, and Ubb and Ibb from registers 109 and 110.
                If length = 227 Then '搜索设备
                    CL.DataType = Modbus84.CommandType.SearchData
                    CL.Addr = D * Data(203) * 256 + Data(204)
                    CL.U0 = (D * Data(3) * 256 + Data(4)) / 10
                    CL.I0 = (D * Data(5) * 256 + Data(6)) / 10
                    CL.Ubb = D * Data(221) * 256 + Data(222)
                    CL.Ibb = D * Data(223) * 256 + Data(224)
                    ' Btl and ModSetting are copied from LocalData, not taken from the frame.
                    CL.Btl = LocalData.P_BTL
                    CL.ModSetting = LocalData.ComSettings

                    ' Register 89 gives the version as two hex-digit pairs; for example, bytes 01
                    ' 05 give "V01.05".
                    TimeStr = Microsoft.VisualBasic.Right("00" & Hex(Data(181)), 2) & Microsoft.VisualBasic.Right("00" & Hex(Data(182)), 2)
                    CL.Version = "V" & Microsoft.VisualBasic.Left(TimeStr, 2) & "." & Microsoft.VisualBasic.Right(TimeStr, 2)
                    ' When "读出线电流量程" is pending, the same reply also fills OutI in tenths from
                    ' registers 2 to 85, and DataType changes to ReadOutI.
                    If LocalData.CommandName = "读出线电流量程" Then  '读取出线电流量程
                        LocalData.CommandName = ""
                        CL.DataType = Modbus84.CommandType.ReadOutI
                        For J As Integer = 0 To 83
                            CL.OutI(J) = (D * Data(7 + 2 * J) * 256 + Data(8 + 2 * J)) / 10

                        Next

                    End If

                    ' When "读时钟" is pending, registers 86-88 supply the clock, and DataType stays
                    ' SearchData.
                    If LocalData.CommandName = "读时钟" Then  '读取时钟
                        LocalData.CommandName = ""
                        CL.Year = Microsoft.VisualBasic.Right("00" & Hex(Data(175)), 2)
                        CL.Month = Microsoft.VisualBasic.Right("00" & Hex(Data(176)), 2)
                        CL.Day = Microsoft.VisualBasic.Right("00" & Hex(Data(177)), 2)
                        CL.Hour = Microsoft.VisualBasic.Right("00" & Hex(Data(178)), 2)
                        CL.Minute = Microsoft.VisualBasic.Right("00" & Hex(Data(179)), 2)
                        CL.Second = Microsoft.VisualBasic.Right("00" & Hex(Data(180)), 2)
                    End If
                End If

                ' 173 bytes means 84 registers. The Select sets DataType and the loop formats
                ' OutData; both depend on CommandName, which is cleared at the end.
                If length = 173 Then
                    Select Case LocalData.CommandName

                        Case "读出线电流"
                            CL.DataType = Modbus84.CommandType.ReadOutDataI
                        Case "读出线视在"
                            CL.DataType = Modbus84.CommandType.ReadOutDataS
                        Case "读出线有功"
                            CL.DataType = Modbus84.CommandType.ReadOutDataP
                        Case "读出线无功"
                            CL.DataType = Modbus84.CommandType.ReadOutDataQ
                        Case "读出线功率因数"
                            CL.DataType = Modbus84.CommandType.ReadOutDataPF
                        Case "读出线变比"
                            CL.DataType = Modbus84.CommandType.ReadOutBB
                            ' Ratios go into OutIbb unscaled. No OutData branch matches "读出线变比",
                            ' so OutData stays unset for this reply.
                            For J As Integer = 0 To 83
                                CL.OutIbb(J) = D * Data(3 + 2 * J) * 256 + Data(4 + 2 * J)
                            Next

                    End Select
                    For j As Integer = 0 To 83
                        ' Current and apparent values are unsigned 16-bit numbers in hundredths.
                        ' Active and reactive values go through LocalData.BMData with the high and
                        ' low byte before the same /100, and power factor goes through BMData and
                        ' /10000.
                        If LocalData.CommandName = "读出线电流" Or LocalData.CommandName = "读出线视在" Then
                            CL.OutData(j) = Format(D * (D * Data(3 + 2 * j) * 256 + Data(4 + 2 *
                                    j)) / 100, "#0.000")
                        Else
                            If LocalData.CommandName = "读出线有功" Or LocalData.CommandName = "读出线无功" Then
                                CL.OutData(j) = Format(LocalData.BMData(D * Data(3 + 2 *
                                      j), Data(4 + 2 * j)) / 100, "#0.000")
                            Else
                                If LocalData.CommandName = "读出线功率因数" Then
                                    CL.OutData(j) = Format(LocalData.BMData(D * Data(3 + 2 *
                                      j), Data(4 + 2 * j)) / 10000, "#0.000")
                                End If
                            End If
                        End If


                    Next
                    ' Because CommandName is cleared here, the next 173-byte reply is decoded only
                    ' if a new name has been set.
                    LocalData.CommandName = ""
                End If



                ' 33 bytes is the 14-register ReadOutU reply; each data byte expands into three
                ' OutU entries.
                If length = 33 Then
                    CL.DataType = Modbus84.CommandType.ReadOutU
                    For i As Integer = 0 To 27
                        TimeStr = Microsoft.VisualBasic.Right("00" & Hex(Data(3 + i)), 2)
                        ' The byte is split into two hex digits, each run through
                        ' LocalData.ZHuanHuan. Characters 7-8 of the joined string feed OutU(3i),
                        ' 5-6 feed OutU(3i+1) and 3-4 feed OutU(3i+2), the same positions SetOutU
                        ' packs; characters 1-2 are ignored.
                        TimeStr = LocalData.ZHuanHuan(Microsoft.VisualBasic.Left(TimeStr, 1)) & LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(TimeStr, 1))
                        ' Each pair is padded to four characters with "00" and passed to
                        ' LocalData.BCDToHex, and Val parses the result as hex.
                        Tempstring = "00" & Mid(TimeStr, 7, 2)
                        Tempstring = LocalData.BCDToHex(Tempstring)
                        CL.OutU(3 * i) = Val("&H" & Tempstring)
                        Tempstring = "00" & Mid(TimeStr, 5, 2)
                        Tempstring = LocalData.BCDToHex(Tempstring)
                        CL.OutU(3 * i + 1) = Val("&H" & Tempstring)

                        Tempstring = "00" & Mid(TimeStr, 3, 2)
                        Tempstring = LocalData.BCDToHex(Tempstring)
                        CL.OutU(3 * i + 2) = Val("&H" & Tempstring)
                    Next
                End If

                ' 341 bytes means 168 registers, or 84 four-byte values. Unless CommandName is
                ' "读出线总有功" or "读出线总无功", each value is unsigned, big-endian and in hundredths; for
                ' example, 00 00 27 10 = 10000 gives "100.0000".
                If length = 341 Then
                    Select Case LocalData.CommandName

                        Case "读出线有功电能"
                            CL.DataType = Modbus84.CommandType.ReadOutDataYG
                        Case "读出线无功电能"
                            CL.DataType = Modbus84.CommandType.ReadOutDataWG
                    End Select
                    For i As Integer = 0 To 83
                        If LocalData.CommandName = "读出线总有功" Or LocalData.CommandName = "读出线总无功" Then
                            CL.OutData(i) = Format(LocalData.BMData4(D * Data(3 + 4 * i), D * Data(4 +
                                    4 * i), D * Data(5 + 4 * i), Data(6 + 4 * i)) / 100, "#0.0000")
                        Else
                            ' Here only the first product is a Double. Data(4 + 4i) * 65536 stays
                            ' an Integer, which fits because 255 × 65536 is below 2^31.
                            CL.OutData(i) = Format(D * (D * Data(3 + 4 * i) * 16777216 + Data(4 +
                                      4 * i) * 65536 + Data(5 + 4 * i) * 256 + Data(6 + 4 * i)) / 100, "#0.0000")
                        End If

                    Next
                    LocalData.CommandName = ""
                End If

                ' 117 bytes means 56 registers, or 28 four-byte totals. "读出线总有功" and "读出线总无功" go
                ' through LocalData.BMData4; the rest are unsigned hundredths.
                If length = 117 Then
                    Select Case LocalData.CommandName

                        Case "读出线总有功"
                            CL.DataType = Modbus84.CommandType.ReadOutDataZP
                        Case "读出线总无功"
                            CL.DataType = Modbus84.CommandType.ReadOutDataZQ
                        Case "读出线总视在"
                            CL.DataType = Modbus84.CommandType.ReadOutDataZS
                        Case "读出线总有功电能"
                            CL.DataType = Modbus84.CommandType.ReadOutDataZYG
                        Case "读出线总无功电能"
                            CL.DataType = Modbus84.CommandType.ReadOutDataZWG


                    End Select
                    For i As Integer = 0 To 27
                        If LocalData.CommandName = "读出线总有功" Or LocalData.CommandName = "读出线总无功" Then
                            CL.OutData(i) = Format(LocalData.BMData4(D * Data(3 + 4 * i), D * Data(4 +
                                    4 * i), D * Data(5 + 4 * i), Data(6 + 4 * i)) / 100, "#0.0000")
                        Else
                            CL.OutData(i) = Format(D * (D * Data(3 + 4 * i) * 16777216 + Data(4 +
                                      4 * i) * 65536 + Data(5 + 4 * i) * 256 + Data(6 + 4 * i)) / 100, "#0.0000")

                        End If


                    Next
                    LocalData.CommandName = ""
                End If

                ' 61 bytes means 28 registers, one power factor each, decoded with
                ' LocalData.BMData and divided by 10000. This branch sets DataType without
                ' checking CommandName.
                If length = 61 Then  '总功率因数
                    CL.DataType = Modbus84.CommandType.ReadOutDataZPF
                    For i As Integer = 0 To 27
                        CL.OutData(i) = Format(LocalData.BMData(D * Data(3 + 2 * i), D * Data(4 + 2 *
                                       i)) / 10000, "#0.0000")
                    Next
                    LocalData.CommandName = ""
                End If

                ' 53 bytes is the 24-register ReadState reply. Bits are extracted through hex
                ' digits and LocalData.ZHuanHuan strings into State(0) to State(174), each target
                ' range read from the end of its string backwards.
                If length = 53 Then
                    CL.DataType = Modbus84.CommandType.ReadState


                    ' Low hex digit of Data(4): character 4 gives State(0) and character 3 gives
                    ' State(1).
                    TempStr = Microsoft.VisualBasic.Right("00" & Hex(Data(4)), 2)
                    TimeStr = LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(TempStr, 1))

                    CL.State(0) = Mid(TimeStr, 4, 1)
                    CL.State(1) = Mid(TimeStr, 3, 1)

                    TempStr = ""
                    TimeStr = ""
                    ' Bytes 16 down to 7 are concatenated, so the hex string begins with
                    ' Data(16)'s digits and ends with Data(7)'s.
                    For j As Integer = 16 To 7 Step -1
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 0 To 20
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    ' State(j + 2) takes character 80 - j: j = 79 puts character 1 into State(81),
                    ' and j = 0 puts character 80 into State(2).
                    For j As Integer = 79 To 0 Step -1
                        CL.State(j + 2) = Mid(TimeStr, 80 - j, 1)
                    Next


                    TempStr = ""
                    TimeStr = ""
                    ' Only the low hex digit of Data(17), its second character, is used; its
                    ' characters 4 to 1 fill State(82) to State(85).
                    For j As Integer = 17 To 17
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 2 To 2
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j, 1))
                    Next
                    For j As Integer = 3 To 0 Step -1
                        CL.State(j + 82) = Mid(TimeStr, 4 - j, 1)
                    Next

                    TempStr = ""
                    TimeStr = ""
                    ' For Data(20), the low digit's characters 4 to 1 fill State(86) to State(89),
                    ' and the high digit's fourth character fills State(90).
                    TempStr = Microsoft.VisualBasic.Right("00" & Hex(Data(20)), 2)
                    TimeStr = LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(TempStr, 1))

                    CL.State(86) = Mid(TimeStr, 4, 1)
                    CL.State(87) = Mid(TimeStr, 3, 1)
                    CL.State(88) = Mid(TimeStr, 2, 1)
                    CL.State(89) = Mid(TimeStr, 1, 1)
                    TimeStr = LocalData.ZHuanHuan(Mid(TempStr, 1, 1))
                    CL.State(90) = Mid(TimeStr, 4, 1)


                    TempStr = ""
                    TimeStr = ""
                    ' Each two-byte block (21-22, 23-24, 25-26, 27-28 and 29-30) gives four hex
                    ' digits, whose joined strings fill sixteen states in reverse. Character 16
                    ' goes to the block's first state and character 1 to its last, so bytes 21-22
                    ' fill State(91) to State(106) and bytes 29-30 end at State(170).
                    For j As Integer = 21 To 22
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 0 To 3
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    For j As Integer = 15 To 0 Step -1
                        CL.State(15 - j + 91) = Mid(TimeStr, j + 1, 1)
                    Next

                    TempStr = ""
                    TimeStr = ""
                    For j As Integer = 23 To 24
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 0 To 3
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    For j As Integer = 15 To 0 Step -1
                        CL.State(15 - j + 107) = Mid(TimeStr, j + 1, 1)
                    Next

                    TempStr = ""
                    TimeStr = ""
                    For j As Integer = 25 To 26
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 0 To 3
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    For j As Integer = 15 To 0 Step -1
                        CL.State(15 - j + 123) = Mid(TimeStr, j + 1, 1)
                    Next

                    TempStr = ""
                    TimeStr = ""
                    For j As Integer = 27 To 28
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 0 To 3
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    For j As Integer = 15 To 0 Step -1
                        CL.State(15 - j + 139) = Mid(TimeStr, j + 1, 1)
                    Next

                    TempStr = ""
                    TimeStr = ""
                    For j As Integer = 29 To 30
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 0 To 3
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    For j As Integer = 15 To 0 Step -1
                        CL.State(15 - j + 155) = Mid(TimeStr, j + 1, 1)
                    Next

                    TempStr = ""
                    TimeStr = ""
                    ' Data(31) is skipped; the low digit of Data(32) fills State(171) to
                    ' State(174) from its characters 4 to 1.
                    For j As Integer = 32 To 32
                        TempStr = TempStr & Microsoft.VisualBasic.Right("00" & Hex(Data(j)), 2)
                    Next
                    For j As Integer = 1 To 1
                        TimeStr = TimeStr & LocalData.ZHuanHuan(Mid(TempStr, j + 1, 1))
                    Next
                    For j As Integer = 3 To 0 Step -1
                        CL.State(3 - j + 171) = Mid(TimeStr, j + 1, 1)
                    Next
                End If

                ' 29 bytes is the 12-register ReadPara reply from &H63. Register &H63 is at bytes
                ' 3-4, the address at 5-6, the four two-register groups at 7-22 and the ratios at
                ' 23-26.
                If length = 29 Then
                    CL.DataType = Modbus84.CommandType.ReadPara
                    ' Only the low byte of register &H63 is kept.
                    CL.MCtypeIndex = Data(4)
                    CL.Addr = D * Data(5) * 256 + Data(6)
                    Tempstring = ""
                    For i As Integer = 0 To 3
                        ' Stored codes 2-6 map back to BtlIndex 0-4, undoing SetPara's +2; any
                        ' other code leaves the entry at 0.
                        Select Case Data(8 + 4 * i)
                            Case 2
                                CL.BtlIndex(i) = 0
                            Case 3
                                CL.BtlIndex(i) = 1
                            Case 4
                                CL.BtlIndex(i) = 2
                            Case 5
                                CL.BtlIndex(i) = 3
                            Case 6
                                CL.BtlIndex(i) = 4
                        End Select
                        ' SetPara writes the parity flag byte as &H10, &H20 or &H40; here it
                        ' becomes n, o or e and then VerfyIndex 0, 1 or 2. Tempstring is not reset
                        ' for each group, so an unknown flag repeats the previous group's index,
                        ' or leaves 0 on the first group.
                        TimeStr = Microsoft.VisualBasic.Right("00" & Hex(Data(10 + 4 * i)), 2)

                        Select Case Microsoft.VisualBasic.Left(TimeStr, 2)
                            Case "10"
                                Tempstring = "n,8,1"
                            Case "20"
                                Tempstring = "o,8,1"
                            Case "40"
                                Tempstring = "e,8,1"
                        End Select

                        Select Case Tempstring
                            Case "n,8,1"
                                CL.VerfyIndex(i) = 0
                            Case "o,8,1"
                                CL.VerfyIndex(i) = 1
                            Case "e,8,1"
                                CL.VerfyIndex(i) = 2
                            Case "n,8,2"
                                CL.VerfyIndex(i) = 3
                            Case "o,8,2"
                                CL.VerfyIndex(i) = 4
                            Case "e,8,2"
                                CL.VerfyIndex(i) = 5
                        End Select
                    Next
                    CL.Ubb = D * Data(23) * 256 + Data(24)
                    CL.Ibb = D * Data(25) * 256 + Data(26)

                End If
                ' 135 bytes is the 65-register ReadData reply. Every field is big-endian, and the
                ' divisor sets the unit: voltages and frequency /100, currents and powers /1000,
                ' power factors /10000, energies /100.
                If length = 135 Then
                    CL.DataType = Modbus84.CommandType.ReadData

                    CL.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                    ' For example, phase voltage bytes 00 00 55 F0 = 22000, stored as
                    ' "220.00,V,<time>".
                    TimeStr = Format(D * (D * Data(3) * 16777216 + D * Data(4) * 65536 + D * Data(5) * 256 + Data(6)) / 100, "#0.00")
                    TimeStr = TimeStr & ",V," & CL.GatherTime
                    ValueHsh.Add("A相电压", TimeStr)
                    TimeStr = Format(D * (D * Data(7) * 16777216 + D * Data(8) * 65536 + D * Data(9) * 256 + Data(10)) / 100, "#0.00")
                    TimeStr = TimeStr & ",V," & CL.GatherTime
                    ValueHsh.Add("B相电压", TimeStr)
                    TimeStr = Format(D * (D * Data(11) * 16777216 + D * Data(12) * 65536 + D * Data(13) * 256 + Data(14)) / 100, "#0.00")
                    TimeStr = TimeStr & ",V," & CL.GatherTime
                    ValueHsh.Add("C相电压", TimeStr)


                    TimeStr = Format(D * (D * Data(15) * 16777216 + D * Data(16) * 65536 + D * Data(17) * 256 + Data(18)) / 100, "#0.00")
                    TimeStr = TimeStr & ",V," & CL.GatherTime
                    ValueHsh.Add("AB线电压", TimeStr)


                    TimeStr = Format(D * (D * Data(19) * 16777216 + D * Data(20) * 65536 + D * Data(21) * 256 + Data(22)) / 100, "#0.00")
                    TimeStr = TimeStr & ",V," & CL.GatherTime
                    ValueHsh.Add("BC线电压", TimeStr)


                    TimeStr = Format(D * (D * Data(23) * 16777216 + D * Data(24) * 65536 + D * Data(25) * 256 + Data(26)) / 100, "#0.00")
                    TimeStr = TimeStr & ",V," & CL.GatherTime
                    ValueHsh.Add("CA线电压", TimeStr)

                    ' Frequency is the only two-byte unsigned value in this block.
                    TimeStr = Format(D * (D * Data(27) * 256 + Data(28)) / 100, "#0.00")
                    TimeStr = TimeStr & ",Hz," & CL.GatherTime
                    ValueHsh.Add("频率", TimeStr)

                    TimeStr = Format(D * (D * Data(29) * 16777216 + D * Data(30) * 65536 + D * Data(31) * 256 + Data(32)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",A," & CL.GatherTime
                    ValueHsh.Add("进线A相电流", TimeStr)


                    TimeStr = Format(D * (D * Data(33) * 16777216 + D * Data(34) * 65536 + D * Data(35) * 256 + Data(36)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",A," & CL.GatherTime
                    ValueHsh.Add("进线B相电流", TimeStr)

                    TimeStr = Format(D * (D * Data(37) * 16777216 + D * Data(38) * 65536 + D * Data(39) * 256 + Data(40)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",A," & CL.GatherTime
                    ValueHsh.Add("进线C相电流", TimeStr)

                    TimeStr = Format(D * (D * Data(41) * 16777216 + D * Data(42) * 65536 + D * Data(43) * 256 + Data(44)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",A," & CL.GatherTime
                    ValueHsh.Add("进线N相电流", TimeStr)

                    ' Active and reactive powers are decoded from their four bytes by
                    ' LocalData.BMData4, not by the unsigned sum used for voltages and currents.
                    TimeStr = Format(LocalData.BMData4(D * Data(45), D * Data(46), D * Data(47), Data(48)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kW," & CL.GatherTime
                    ValueHsh.Add("进线总有功功率", TimeStr)
                    TimeStr = Format(LocalData.BMData4(D * Data(49), D * Data(50), D * Data(51), Data(52)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kvar," & CL.GatherTime
                    ValueHsh.Add("进线总无功功率", TimeStr)

                    TimeStr = Format(D * (D * Data(53) * 16777216 + D * Data(54) * 65536 + D * Data(55) * 256 + Data(56)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kVA," & CL.GatherTime
                    ValueHsh.Add("进线总视在功率", TimeStr)


                    ' Power factors take two bytes through LocalData.BMData and are scaled to four
                    ' decimals.
                    TimeStr = Format(LocalData.BMData(D * Data(57), Data(58)) / 10000, "#0.0000")
                    TimeStr = TimeStr & ",," & CL.GatherTime
                    ValueHsh.Add("进线总功率因数", TimeStr)

                    ' Each energy reading is also pushed to DnArr before the unit is appended.
                    ' CL.Dnarr therefore ends with eight bare numbers in this order: total active,
                    ' total reactive, A, B and C active, then A, B and C reactive.
                    TimeStr = Format(D * (D * Data(59) * 16777216 + D * Data(60) * 65536 + D * Data(61) * 256 + Data(62)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)
                    TimeStr = TimeStr & ",kWh," & CL.GatherTime
                    ValueElecHsh.Add("进线总有功电能", TimeStr)

                    TimeStr = Format(D * (D * Data(63) * 16777216 + D * Data(64) * 65536 + D * Data(65) * 256 + Data(66)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)

                    TimeStr = TimeStr & ",kvarh," & CL.GatherTime
                    ValueElecHsh.Add("进线总无功电能", TimeStr)

                    TimeStr = Format(LocalData.BMData4(D * Data(67), D * Data(68), D * Data(69), Data(70)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kW," & CL.GatherTime
                    ValueHsh.Add("进线A相有功功率", TimeStr)
                    TimeStr = Format(LocalData.BMData4(D * Data(71), D * Data(72), D * Data(73), Data(74)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kW," & CL.GatherTime
                    ValueHsh.Add("进线B相有功功率", TimeStr)
                    TimeStr = Format(LocalData.BMData4(D * Data(75), D * Data(76), D * Data(77), Data(78)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kW," & CL.GatherTime
                    ValueHsh.Add("进线C相有功功率", TimeStr)

                    TimeStr = Format(LocalData.BMData4(D * Data(79), D * Data(80), D * Data(81), Data(82)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kvar," & CL.GatherTime
                    ValueHsh.Add("进线A相无功功率", TimeStr)
                    TimeStr = Format(LocalData.BMData4(D * Data(83), D * Data(84), D * Data(85), Data(86)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kvar," & CL.GatherTime
                    ValueHsh.Add("进线B相无功功率", TimeStr)
                    TimeStr = Format(LocalData.BMData4(D * Data(87), D * Data(88), D * Data(89), Data(90)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kvar," & CL.GatherTime
                    ValueHsh.Add("进线C相无功功率", TimeStr)

                    TimeStr = Format(D * (D * Data(91) * 16777216 + D * Data(92) * 65536 + D * Data(93) * 256 + D * Data(94)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kVA," & CL.GatherTime
                    ValueHsh.Add("进线A相视在功率", TimeStr)

                    TimeStr = Format(D * (D * Data(95) * 16777216 + D * Data(96) * 65536 + D * Data(97) * 256 + D * Data(98)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kVA," & CL.GatherTime
                    ValueHsh.Add("进线B相视在功率", TimeStr)

                    TimeStr = Format(D * (D * Data(99) * 16777216 + D * Data(100) * 65536 + D * Data(101) * 256 + Data(102)) / 1000, "#0.000")
                    TimeStr = TimeStr & ",kVA," & CL.GatherTime
                    ValueHsh.Add("进线C相视在功率", TimeStr)


                    TimeStr = Format(LocalData.BMData(D * Data(103), Data(104)) / 10000, "#0.0000")
                    TimeStr = TimeStr & ",," & CL.GatherTime
                    ValueHsh.Add("进线A相功率因数", TimeStr)
                    TimeStr = Format(LocalData.BMData(D * Data(105), Data(106)) / 10000, "#0.0000")
                    TimeStr = TimeStr & ",," & CL.GatherTime
                    ValueHsh.Add("进线B相功率因数", TimeStr)
                    TimeStr = Format(LocalData.BMData(D * Data(107), Data(108)) / 10000, "#0.0000")
                    TimeStr = TimeStr & ",," & CL.GatherTime
                    ValueHsh.Add("进线C相功率因数", TimeStr)

                    TimeStr = Format(D * (D * Data(109) * 16777216 + D * Data(110) * 65536 + D * Data(111) * 256 + Data(112)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)
                    TimeStr = TimeStr & ",kWh," & CL.GatherTime
                    ValueElecHsh.Add("进线A相有功电能", TimeStr)


                    TimeStr = Format(D * (D * Data(113) * 16777216 + D * Data(114) * 65536 + D * Data(115) * 256 + Data(116)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)
                    TimeStr = TimeStr & ",kWh," & CL.GatherTime
                    ValueElecHsh.Add("进线B相有功电能", TimeStr)

                    TimeStr = Format(D * (D * Data(117) * 16777216 + D * Data(118) * 65536 + D * Data(119) * 256 + Data(120)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)
                    TimeStr = TimeStr & ",kWh," & CL.GatherTime
                    ValueElecHsh.Add("进线C相有功电能", TimeStr)

                    TimeStr = Format(D * (D * Data(121) * 16777216 + D * Data(122) * 65536 + D * Data(123) * 256 + Data(124)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)
                    TimeStr = TimeStr & ",kvarh," & CL.GatherTime
                    ValueElecHsh.Add("进线A相无功电能", TimeStr)

                    TimeStr = Format(D * (D * Data(125) * 16777216 + D * Data(126) * 65536 + D * Data(127) * 256 + Data(128)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)

                    TimeStr = TimeStr & ",kvarh," & CL.GatherTime
                    ValueElecHsh.Add("进线B相无功电能", TimeStr)

                    TimeStr = Format(D * (D * Data(129) * 16777216 + D * Data(130) * 65536 + D * Data(131) * 256 + Data(132)) / 100, "#0.0000")
                    DnArr.Add(TimeStr)
                    TimeStr = TimeStr & ",kvarh," & CL.GatherTime
                    ValueElecHsh.Add("进线C相无功电能", TimeStr)

                    ' ValueHsh, ValueElecHsh and DnArr are created fresh for each call and handed
                    ' to CL, replacing the collections ModuleValue creates for itself.
                    CL.ValueHsh = ValueHsh
                    CL.ValueElecHsh = ValueElecHsh


                    CL.Dnarr = DnArr


                End If

                Return CL
            End If

            ' For function &H10, the device echoes the start register, and its four hex digits
            ' identify which Set builder was acknowledged.
            If Data(1) = &H10 Then
                '写操作
                Dim StrTemp As String = Microsoft.VisualBasic.Right("0" & Hex(Data(2)), 2) & Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
                ' Each byte is padded to two hex digits, so register &H6F appears as "006F". A
                ' register not listed leaves DataType 0.
                Select Case StrTemp
                    Case "0002" '写出线电流量程
                        CL.DataType = Modbus84.CommandType.SetOutI
                    Case "006F" '写出线电流
                        CL.DataType = Modbus84.CommandType.SetOutBB

                    Case "00D2" '写出线电压量程
                        CL.DataType = Modbus84.CommandType.SetOutU

                    ' &H0063 is the register SetMC writes; SetPara writes from &H0064.
                    Case "0063" '写计量参数
                        CL.DataType = Modbus84.CommandType.SetMC
                    Case "0064" '写基本参数
                        CL.DataType = Modbus84.CommandType.SetPara
                    Case "00C3" '写电流变比
                        CL.DataType = Modbus84.CommandType.SetCBB
                    Case "0056" '写时钟
                        CL.DataType = Modbus84.CommandType.SetTime

                    Case "006D" '写进线电压变比 及进线电流变比
                        CL.DataType = Modbus84.CommandType.SetInUbb
                    Case "0000" '写进线电压量程 及进线电流量程
                        CL.DataType = Modbus84.CommandType.SetInU0

                End Select
                Return CL
            End If

            '清电能
            If Data(1) = &H75 Then '清电能
                CL.DataType = Modbus84.CommandType.ClearElec
                Return CL
            End If
            ' Any other function code falls through to Nothing.
            Return Nothing
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Turns the first data byte of a function 1 reply, Data(3), into separate switch states, each
    ''' stored as a Byte holding 0 or 1. gnm 1 selects two states and gnm 2 selects four; any other
    ''' value selects none. The returned array has two entries.
    ''' </summary>
    Public Function DealReadSwitch(ByVal Data() As Byte, ByVal gnm As Integer) As Byte()
        Dim SwitchNo As Integer
        If gnm = 1 Then
            SwitchNo = 2
        ElseIf gnm = 2 Then
            SwitchNo = 4
        End If

        Dim length As Integer = 6
        Dim i As Integer
        Dim Result() As Byte
        Dim Common As String = ""
        Dim MyString As String = ""
        Result = New Byte(1) {}
        Dim TempLen As Long = UBound(Data) + 1
        ' Data(3) is split into two hex digits, each run through LocalData.ZHuanHuan, and the two
        ' strings are joined with the high digit first.
        Common = Microsoft.VisualBasic.Right("0" & Hex(Data(3)), 2)
        MyString = LocalData.ZHuanHuan(Microsoft.VisualBasic.Left(Common, 1)) & LocalData.ZHuanHuan(Microsoft.VisualBasic.Right(Common, 1))
        ' TempLen now holds the string length, which the loop uses to index from the string's end.
        TempLen = Len(MyString)

        ' State i comes from the character i places before the end, so Result(0) is the last
        ' character. For example, a string ending in "10" gives Result(0) = 0 and Result(1) = 1.
        For i = 0 To SwitchNo - 1
            Result(i) =
                Val(Mid(MyString, TempLen - i, 1))
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Holder for one decoded reply or one set of values to send. DealData fills the fields that
    ''' match DataType and leaves the rest at their defaults, and the Set builders read only the
    ''' fields they encode.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long


        Public ModBtl As String   '模式设置

        Public ModSetting As String  '设置模式
        Public Addr As Integer

        ''' <summary>
        ''' The defaults 250 and 5 apply until DealData or the caller overwrites them. SetInU0 sends
        ''' them as raw register values, while DealData stores readings divided by 10.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5   '量程
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public ModType As String = ""
        ''' <summary>
        ''' Stays 0 until DealData sets it; 0 matches no CommandType member.
        ''' </summary>
        Public DataType As CommandType   '命令类型

        ''' <summary>
        ''' Values are "value,unit,time" strings keyed by label. DealData replaces this instance
        ''' with its own dictionary when it fills one.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)  '装载数据
        Public GatherTime As String '采集时间

        Public ValueElecHsh As New Dictionary(Of String, String)  '装载电能数据


        ''' <summary>
        ''' Four entries each. For group i, SetPara sends BtlIndex(i) + 2 and the parity flag chosen
        ''' by VerfyIndex(i).
        ''' </summary>
        Public BtlIndex(3) As Integer      '模式下标
        Public VerfyIndex(3) As Integer '校验模式下标
        Public UpdateDataTime As Integer
        ''' <summary>
        ''' OutI and OutIbb each have 84 entries, indexed 0 to 83. SetOutI and SetOutBB parse them
        ''' with Val, so each must be numeric text within 0 to 65535.
        ''' </summary>
        Public OutI(83) As String
        Public OutIbb(83) As String
        ''' <summary>
        ''' 84 entries, packed three per byte by SetOutU and unpacked the same way by DealData's
        ''' 33-byte branch.
        ''' </summary>
        Public OutU(83) As String   '读出线电压
        Public Dnarr As New ArrayList

        Public SwitchArr(4) As String


        Public MCtypeIndex As Integer '计量单元类型
        ''' <summary>
        ''' Filled by DealReadSwitch from a function 1 reply.
        ''' </summary>
        Public ArrSwitchState() As Byte '继电器状态
        Public SwitchState As Integer '继电器开出状态

        ''' <summary>
        ''' 175 flags, State(0) to State(174), filled from the 53-byte ReadState reply.
        ''' </summary>
        Public State(174) As Boolean '功能码53
        Public State_DL(0) As Boolean '功能码53
        ''' <summary>
        ''' Formatted text for each value from the 173-, 341-, 117- and 61-byte replies; the
        ''' 28-value replies fill only entries 0 to 27.
        ''' </summary>
        Public OutData(83) As String
        ''' <summary>
        ''' IsCbb(0) is the lowest bit of the register SetCBB writes.
        ''' </summary>
        Public IsCbb(3) As Boolean
        Public Version As String
        ''' <summary>
        ''' Clock fields are two-hex-digit strings such as "24", which SetTime parses as hex.
        ''' </summary>
        Public Year As String
        Public Month As String
        Public Day As String
        Public Hour As String
        Public Minute As String
        Public Second As String
        Public State_ZT1 As String   '第一回路闭合
        Public State_ZT2 As String     '第二回路闭合
    End Class
End Class
