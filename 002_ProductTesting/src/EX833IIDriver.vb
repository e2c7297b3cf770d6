''' <summary>
''' Builds fixed request frames for a device at a given address and decodes its replies into
''' ModuleValue records. Every builder puts the address in byte 0 and a function code in byte 1 (3
''' to read, &amp;H10 to write). Bytes 2–5 hold two big-endian 16-bit values, a start address and a
''' word count. Any payload follows a byte count, and the array is handed to AddCrc, whose result is
''' returned. DealData takes a reply that JudgeCheck accepts, works out which request it answers
''' from the function code and total length, and scales the bytes with the ratings the caller passes
''' in. SetModelBasicPara and the ReadModelBasicPara branch of DealData use the same byte positions
''' field for field.
''' </summary>
Public Class EX833IIDriver
    ''' <summary>
    ''' Asks for 6 words from address 0. The reply of 3 header bytes, 12 data bytes and 2 trailing
    ''' bytes is 17 bytes long, which DealData maps to SingleSearch.
    ''' </summary>
    Function SingleSearch(ByVal Addr As Integer) As Byte()
        Dim BT(5) As Byte
        ' Addr is narrowed to a Byte, so a value outside 0–255 throws an overflow exception.
        BT(0) = Addr
        BT(1) = 3
        BT(2) = 0
        BT(3) = 0
        BT(4) = 0
        BT(5) = 6
        Return AddCrc(BT)
    End Function
    ''' <summary>
    ''' Asks for 13 words from address 64. DealData decodes the 31-byte reply as the voltage,
    ''' current and power readings.
    ''' </summary>
    Function ReadBasicPara(ByVal Addr As Integer) As Byte()
        Dim BT(5) As Byte
        BT(0) = Addr
        BT(1) = 3
        BT(2) = 0
        BT(3) = 64
        BT(4) = 0
        BT(5) = 13
        Return AddCrc(BT)
    End Function
    ''' <summary>
    ''' Asks for 12 words from address 12, which DealData reads as six 32-bit energy counters; the
    ''' reply is 29 bytes long.
    ''' </summary>
    Function ReadElecPara(ByVal Addr As Integer) As Byte()
        Dim BT(5) As Byte
        BT(0) = Addr
        BT(1) = 3
        BT(2) = 0
        BT(3) = 12
        BT(4) = 0
        BT(5) = 12
        Return AddCrc(BT)
    End Function
    ''' <summary>
    ''' Asks for the 5-word block at address 3, the same block SetModelBasicPara writes; the reply
    ''' is 15 bytes long.
    ''' </summary>
    Function ReadModelBasicPara(ByVal Addr As Integer) As Byte()
        Dim BT(5) As Byte
        BT(0) = Addr
        BT(1) = 3
        BT(2) = 0
        BT(3) = 3
        BT(4) = 0
        BT(5) = 5
        Return AddCrc(BT)
    End Function
    ''' <summary>
    ''' Writes the 5-word block at address 3. Byte 5 holds the word count and byte 6 the payload
    ''' length 10, which must match the ten bytes 7–16 that follow.
    ''' </summary>
    Function SetModelBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        Dim BT(16) As Byte
        BT(0) = Addr
        BT(1) = &H10
        BT(2) = 0
        BT(3) = 3
        BT(4) = 0
        BT(5) = 5
        BT(6) = 10
        BT(7) = Val(mv.Addr)
        Dim strHex As String = ""
        ' Packs two settings into one byte. The two low bits of ParityIndex followed by two zero
        ' bits form the high hex digit, and BtlIndex + 3 forms the low digit, so BtlIndex 0–4
        ' gives the codes 3–7 that DealData maps back. BtlIndex must stay within 0–6 so that its
        ' digit stays single and the value fits a Byte.
        strHex = Right(Bin(mv.ParityIndex, ""), 2) & "00"
        strHex = BCDToHex(strHex)
        strHex = strHex & Trim(Str(mv.BtlIndex + 3))
        BT(8) = Val("&H" & strHex & "&")
        ' Ubb and Ibb go out big-endian as high byte then low byte, so 300 becomes 1 and 44; each
        ' must stay within 0–65535.
        BT(9) = Val(mv.Ubb) \ 256
        BT(10) = Val(mv.Ubb) Mod 256
        BT(11) = Val(mv.Ibb) \ 256
        BT(12) = Val(mv.Ibb) Mod 256
        ' The update cycle is sent in tens, so 250 becomes 25 and the reader multiplies by 10; Int
        ' drops any remainder below ten.
        BT(13) = Int(Val(mv.CurDataUpdateCyc) / 10)

        ' Builds a four-character bit string "0CBA", one character per phase, where 1 means the
        ' phase is not positive. A is written first and B and C are prepended, so A ends up as the
        ' lowest bit; with only A reversed the string is "0001".
        strHex = ""
        If mv.Is_I_Positive_A = True Then
            strHex = strHex & "0"
        Else
            strHex = strHex & "1"
        End If
        If mv.Is_I_Positive_B = True Then
            strHex = "0" & strHex
        Else
            strHex = "1" & strHex
        End If
        If mv.Is_I_Positive_C = True Then
            strHex = "0" & strHex
        Else
            strHex = "1" & strHex
        End If
        strHex = "0" & strHex
        strHex = BCDToHex(strHex)
        BT(14) = Val("&H" & strHex & "&")
        BT(15) = Val(mv.BgLightTime)
        BT(16) = 0
        Return AddCrc(BT)
    End Function
    ''' <summary>
    ''' Writes zeros over energy counters. Index 0–3 clears one two-word counter at address 12 +
    ''' 2·Index (12, 14, 16 or 18), and Index 4 clears eight words from address 12 in one write.
    ''' </summary>
    Function ClarElec(ByVal Addr As Integer, ByVal Index As Integer) As Byte()
        Dim BT(10) As Byte
        ' Hex gives no leading zeros, so the address is padded before being split into high and
        ' low byte. Index 1 gives "00E", read as "00" and "0E", that is bytes 0 and 14.
        Dim BH As String = Right("00" & Hex(12 + Index * 2), 4)
        BT(0) = Addr
        BT(1) = &H10
        If Index = 4 Then
            ' ReDim Preserve keeps bytes 0 and 1 and grows the frame to 23 bytes for the 16
            ' payload bytes; byte 2 stays at its default 0.
            ReDim Preserve BT(22)
            BT(3) = 12
            BT(4) = 0
            BT(5) = 8
            BT(6) = 16
            For N As Integer = 0 To 15
                BT(7 + N) = 0
            Next
        Else
            ' The "&H"-prefixed strings are converted to Byte by late-bound conversion, which
            ' reads them as hexadecimal.
            BT(2) = "&H" & Left(BH, 2)
            BT(3) = "&H" & Right(BH, 2)
            BT(4) = 0
            BT(5) = 2
            BT(6) = 4
            For N As Integer = 0 To 3
                BT(7 + N) = 0
            Next
        End If
        Return AddCrc(BT)
    End Function
    ''' <summary>
    ''' Tags which request a decoded reply answers; DealData stores the tag in ModuleValue.DataType.
    ''' </summary>
    Enum CommandTYpe
        SingleSearch = 1
        ReadBasicPara = 2
        ReadElecPara = 3
        ReadModelBasicPara = 4
        SetModelBasicPara = 5
        ClarElec = 6
    End Enum
    ''' <summary>
    ''' Holds either settings or readings for one device, depending on DataType. Only the fields of
    ''' the branch DealData took are filled, and the rest keep the defaults below.
    ''' </summary>
    Class ModuleValue
        Public DataType As CommandTYpe
        Public BtlIndex As Integer '表规格索引
        Public ParityIndex As Integer '通信方式索引
        Public Sblx As String '设备类型
        Public Addr As Integer
        ''' <summary>
        ''' U0 and I0 are set only by the SingleSearch decode; Ubb and Ibb are also set by the
        ''' ReadModelBasicPara decode.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' Maps a reading name to "value,unit,time"; DealData replaces the whole dictionary for the
        ''' two reading replies.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        Public Zxygzdn As Double '正向有功总电能
        Public CurDataUpdateCyc As Double
        Public BgLightTime As Double
        Public Is_I_Positive_A As Boolean = True
        Public Is_I_Positive_B As Boolean = True
        Public Is_I_Positive_C As Boolean = True
        ''' <summary>
        ''' Energy values as bare formatted strings, in the same order as their ValueHsh entries.
        ''' </summary>
        Public DNArr As New ArrayList
    End Class
    ''' <summary>
    ''' Returns Nothing when JudgeCheck rejects the frame. Otherwise Data(1) separates read replies
    ''' from write replies, and for reads Data.Length − 15 tells which request is answered, because
    ''' each read asks for a fixed word count. The U0, I0, Ubb and Ibb arguments scale only the
    ''' reading replies. A code or length that matches no case yields a ModuleValue with DataType 0
    ''' and default fields.
    ''' </summary>
    Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        Dim DNArr As New ArrayList
        Dim Justice As Boolean = JudgeCheck(Data)
        If Justice = True Then
            Dim mv As New ModuleValue
            ' XS stays 1, so every product it appears in is unscaled.
            Dim XS As Double = 1
            Select Case Data(1)
                Case 3
                    ' Reply lengths 17, 31, 29 and 15 give 2, 16, 14 and 0.
                    Select Case Data.Length - 15
                        Case 2
                            mv.DataType = CommandTYpe.SingleSearch
                            mv.Addr = Data(9)
                            ' The type code is the first word in hex. Data(3) is not padded but
                            ' Data(4) is, so &HE0 and &H82 give "E082".
                            Dim H0 As String = Trim(Hex(Data(3)) & Right("0" & Hex(Data(4)), 2))
                            Select Case H0
                                Case "E081"
                                    mv.Sblx = "EX8-33-I型"
                                Case "E082"
                                    mv.Sblx = "EX8-33-II型"
                                Case "E083"
                                    mv.Sblx = "EX8-33-III型"
                                Case "E084"
                                    mv.Sblx = "EX8-33-IV型"
                                Case Else
                                    mv.Sblx = "*******"
                            End Select
                            ' Words are big-endian: high byte × 256 + low byte.
                            mv.U0 = XS * Data(5) * 256 + Data(6)
                            ' I0 arrives in tenths and is rounded into the Integer field, so 50
                            ' gives 5 and 55 gives 6 (5.5 rounds to even).
                            mv.I0 = (XS * Data(7) * 256 + Data(8)) / 10
                            mv.Ubb = XS * Data(11) * 256 + Data(12)
                            mv.Ibb = XS * Data(13) * 256 + Data(14)
                        Case 16
                            mv.DataType = CommandTYpe.ReadBasicPara
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim hsh As New Dictionary(Of String, String)
                            ' Voltages scale by U0·Ubb and currents by I0·Ibb, each over 10000.
                            ' The power terms use the product of both, are tripled, and are
                            ' divided again by 1000 for kilo units.
                            Dim UgBB As Double = XS * U0 * Ubb
                            Dim IgBB As Double = XS * I0 * Ibb
                            Dim UI As Double = XS * U0 * Ubb * I0 * Ibb
                            Dim strValue As String = ""
                            ' Example: raw 8800 with U0 250 and Ubb 1 gives 8800 × 250 / 10000 =
                            ' 220, stored as "220.000,V," plus GatherTime.
                            strValue = Format(XS * (XS * Data(3) * 256 + Data(4)) * UgBB / 10000, "#0.000")
                            strValue = strValue & ",V," & mv.GatherTime
                            hsh.Add("A相电压", strValue)
                            strValue = Format(XS * (XS * Data(5) * 256 + Data(6)) * UgBB / 10000, "#0.000")
                            strValue = strValue & ",V," & mv.GatherTime
                            hsh.Add("B相电压", strValue)
                            strValue = Format(XS * (XS * Data(7) * 256 + Data(8)) * UgBB / 10000, "#0.000")
                            strValue = strValue & ",V," & mv.GatherTime
                            hsh.Add("C相电压", strValue)
                            strValue = Format(XS * (XS * Data(9) * 256 + Data(10)) * UgBB / 10000, "#0.000")
                            strValue = strValue & ",V," & mv.GatherTime
                            hsh.Add("AB线电压", strValue)
                            strValue = Format(XS * (XS * Data(11) * 256 + Data(12)) * UgBB / 10000, "#0.000")
                            strValue = strValue & ",V," & mv.GatherTime
                            hsh.Add("BC线电压", strValue)
                            strValue = Format(XS * (XS * Data(13) * 256 + Data(14)) * UgBB / 10000, "#0.000")
                            strValue = strValue & ",V," & mv.GatherTime
                            hsh.Add("AC线电压", strValue)
                            strValue = Format(XS * (XS * Data(15) * 256 + Data(16)) * IgBB / 10000, "#0.000")
                            strValue = strValue & ",A," & mv.GatherTime
                            hsh.Add("A相电流", strValue)
                            strValue = Format(XS * (XS * Data(17) * 256 + Data(18)) * IgBB / 10000, "#0.000")
                            strValue = strValue & ",A," & mv.GatherTime
                            hsh.Add("B相电流", strValue)
                            strValue = Format(XS * (XS * Data(19) * 256 + Data(20)) * IgBB / 10000, "#0.000")
                            strValue = strValue & ",A," & mv.GatherTime
                            hsh.Add("C相电流", strValue)
                            ' Active power, reactive power and power factor pass their words
                            ' through BM, while apparent power uses the plain unsigned word.
                            strValue = Format(XS * BM(Data(21), Data(22)) * 3 * UI / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kW," & mv.GatherTime
                            hsh.Add("有功功率", strValue)
                            strValue = Format(XS * BM(Data(23), Data(24)) * 3 * UI / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kvar," & mv.GatherTime
                            hsh.Add("无功功率", strValue)
                            strValue = Format(XS * (XS * Data(25) * 256 + Data(26)) * 3 * UI / 10000 / 1000, "#0.000")
                            strValue = strValue & ",kVA," & mv.GatherTime
                            hsh.Add("视在功率", strValue)
                            strValue = Format(XS * BM(Data(27), Data(28)) / 10000, "#0.000")
                            strValue = strValue & ",," & mv.GatherTime
                            hsh.Add("功率因数", strValue)
                            mv.ValueHsh = hsh
                        Case 14  '读电能
                            mv.DataType = CommandTYpe.ReadElecPara
                            mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                            Dim hsh As New Dictionary(Of String, String)
                            Dim N As Double = 0
                            Dim strValue As String = ""
                            ' Each counter is a big-endian 32-bit value over four bytes, scaled by
                            ' U0·I0/10800000, without Ubb or Ibb. Example: 43200 with U0 250 and
                            ' I0 5 gives 43200 × 1250 / 10800000 = 5, stored as "5.0000".
                            N = XS * Data(3) * 256 * 256 * 256 + XS * Data(4) * 256 * 256
                            N = N + XS * Data(5) * 256 + XS * Data(6)
                            N = XS * N * U0 * I0 / 10800000
                            strValue = Format(N, "0.0000")
                            ' The bare number goes into DNArr before the unit and time are
                            ' appended.
                            DNArr.Add(strValue)
                            strValue = strValue & ",kWh," & mv.GatherTime
                            hsh.Add("正向有功总电能", strValue)
                            N = XS * Data(7) * 256 * 256 * 256 + XS * Data(8) * 256 * 256
                            N = N + XS * Data(9) * 256 + XS * Data(10)
                            N = XS * N * U0 * I0 / 10800000
                            strValue = Format(N, "0.0000")
                            DNArr.Add(strValue)
                            strValue = strValue & ",kWh," & mv.GatherTime
                            hsh.Add("反向有功总电能", strValue)
                            N = XS * Data(11) * 256 * 256 * 256 + XS * Data(12) * 256 * 256
                            N = N + XS * Data(13) * 256 + XS * Data(14)
                            N = XS * N * U0 * I0 / 10800000
                            strValue = Format(N, "0.0000")
                            DNArr.Add(strValue)
                            strValue = strValue & ",kvarh," & mv.GatherTime
                            hsh.Add("正向无功总电能", strValue)
                            N = XS * Data(15) * 256 * 256 * 256 + XS * Data(16) * 256 * 256
                            N = N + XS * Data(17) * 256 + XS * Data(18)
                            N = XS * N * U0 * I0 / 10800000
                            strValue = Format(N, "0.0000")
                            DNArr.Add(strValue)
                            strValue = strValue & ",kvarh," & mv.GatherTime
                            hsh.Add("反向无功总电能", strValue)

                            N = XS * Data(19) * 256 * 256 * 256 + XS * Data(20) * 256 * 256
                            N = N + XS * Data(21) * 256 + XS * Data(22)
                            N = XS * N * U0 * I0 / 10800000
                            strValue = Format(N, "0.0000")
                            DNArr.Add(strValue)
                            strValue = strValue & ",kWh," & mv.GatherTime
                            hsh.Add("总有功电度", strValue)
                            N = XS * Data(23) * 256 * 256 * 256 + XS * Data(24) * 256 * 256
                            N = N + XS * Data(25) * 256 + XS * Data(26)
                            N = XS * N * U0 * I0 / 10800000
                            strValue = Format(N, "0.0000")
                            DNArr.Add(strValue)
                            strValue = strValue & ",kvarh," & mv.GatherTime
                            hsh.Add("总无功电度", strValue)
                            mv.ValueHsh = hsh
                            mv.DNArr = DNArr
                        Case 0
                            mv.DataType = CommandTYpe.ReadModelBasicPara
                            ' Data(3) and Data(4) are the address and settings byte that
                            ' SetModelBasicPara writes as its bytes 7 and 8.
                            mv.Addr = Data(3)
                            ' The settings byte is taken from Bin as an 8-character bit string.
                            ' Its top two bits give ParityIndex, and its low four bits "0011"
                            ' through "0111" give BtlIndex 0–4; any other pattern leaves BtlIndex
                            ' at 0.
                            Dim H0 As String = Right(Bin(Data(4), ""), 8)
                            Select Case Left(H0, 2)
                                Case "00"
                                    mv.ParityIndex = 0
                                Case "01"
                                    mv.ParityIndex = 1
                                Case "10"
                                    mv.ParityIndex = 2
                                Case "11"
                                    mv.ParityIndex = 3
                            End Select
                            Select Case Right(H0, 4)
                                Case "0011"
                                    mv.BtlIndex = 0
                                Case "0100"
                                    mv.BtlIndex = 1
                                Case "0101"
                                    mv.BtlIndex = 2
                                Case "0110"
                                    mv.BtlIndex = 3
                                Case "0111"
                                    mv.BtlIndex = 4
                            End Select
                            mv.Ubb = XS * Data(5) * 256 + Data(6)
                            mv.Ibb = XS * Data(7) * 256 + Data(8)
                            ' The cycle is sent in tens, so a byte of 25 means 250.
                            mv.CurDataUpdateCyc = Data(9) * 10
                            ' Only the low hex digit of the direction byte is kept. ZHuanHuan's
                            ' result is read with A at character 4, B at 3 and C at 2, the same
                            ' positions SetModelBasicPara uses, and "0" means positive.
                            Dim str As String = Right("0" & Hex(Data(10)), 1)
                            str = ZHuanHuan(str)
                            If Mid(str, 4, 1) = "0" Then
                                mv.Is_I_Positive_A = True
                            Else
                                mv.Is_I_Positive_A = False
                            End If
                            If Mid(str, 3, 1) = "0" Then
                                mv.Is_I_Positive_B = True
                            Else
                                mv.Is_I_Positive_B = False
                            End If
                            If Mid(str, 2, 1) = "0" Then
                                mv.Is_I_Positive_C = True
                            Else
                                mv.Is_I_Positive_C = False
                            End If
                            mv.BgLightTime = Data(11)
                    End Select
                Case 16
                    ' Write replies echo the start address in Data(2) and Data(3). Address 3 is
                    ' the settings block, and 12, 14, 16 or 18 is a ClarElec write; the Index 4
                    ' clear also starts at 12, so it reads back as ClarElec too.
                    Dim H0 As String = Right("00" & Hex(Data(2)), 2) & Right("00" & Hex(Data(3)), 2)
                    Select Case H0
                        Case "0003"
                            mv.DataType = CommandTYpe.SetModelBasicPara
                        Case "000C", "000E", "0010", "0012"
                            mv.DataType = CommandTYpe.ClarElec
                    End Select
            End Select
            Return mv
        Else
            Return Nothing
        End If
    End Function
End Class
