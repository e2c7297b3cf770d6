''' <summary>
''' Builds request frames for a metering module and decodes the module's replies into ModuleValue
''' objects. Each builder fills a byte array in the Modbus RTU layout and passes it to AddCrc. The
''' layout is the module address, a function code, a start register and a register count; the
''' function code is 3 to read, 0x10 to write a register block, 5 for one coil, and 1 or 2 for input
''' states. DealData checks a reply with JudgeCheck and chooses a decoder from the function code
''' and, for reads, from the data length. Where several requests give replies of the same length,
''' DealData relies on CommandName, which the caller must set before the reply is decoded and which
''' DealData then clears. The AOO mode reply sets DcsMaxV and LastAOOModeIndex, which the AOO
''' set-value decoding and SetAOOValue read later, so the mode has to be read first.
''' </summary>
Public Class IXTETOR9033D

    ''' <summary>
    ''' 命令类型
    ''' </summary>
    Public Enum CommandType
        ''' <summary>
        ''' DealData stores these values in ModuleValue.DataType to tell the caller which reply was
        ''' decoded; the frame builders never use them, and no member has the value 0, which
        ''' DataType keeps when no case matches.
        ''' </summary>
        SingleSearch = 1        '单台搜索
        ReadBasicPara1 = 2      '读实时数据
        ReadElec = 3          '读取电能
        ReadYueXian = 4       '读取越限状态
        ReadYaoXinOut = 5      '读输出遥信
        SetSwitchState = 6       '设置开关状态
        ReadAOOMode = 7         '读取AOO模式
        YaoTiaoInitValue = 8   '遥调初始值
        YaoTiaoValue = 9       '遥调值
        HdYaoTiaoInitValue = 10    '回读遥调初始值
        HdYaoTiaoValue = 11        '回读遥调值
        ReadModeBasicPara = 12     '读取设备基本参数
        SetModeBasicPara = 13     '设置设备基本参数
        ClearElec = 14            '清除电能
        ReadSwitchState0 = 15     '读开关量输出0
        SetSwitchState0 = 16       '设置开关量输出0
        ReadSwitchState1 = 17      '读开关量输出1
        SetSwitchState1 = 18       '设置开关量输出1
        ReadSwitchLimit = 19      '读开关量参数上限、下限
        SetSwitchUpperLimit = 20   '设置开关量参数上限
        SetSwitchLowerLimit = 21   '设置开关量参数下限
        SetAOOMode = 22      '设置输出AOO模式
        ReadAOOSetValue = 23  '读取AOO控制输出设置值
        SetAOOValue = 24      '设置AOO控制输出值
        ReadBasicPara2 = 25       '读实时数据2..谐波功率
        ReadI = 26       '读最大电流、最小电流、总电流
        ClearI = 27       '清除最大电流、最小电流、总电流
        ClearWarnRecord = 28       '清空记录
        ''' <summary>
        ''' Set for function-code-2 replies, which come from ReadYaoXin with index 1.
        ''' </summary>
        ReadYaoXinIn = 29
    End Enum

    ' The mode of the last AOO mode reply. It is Shared, as DcsMaxV is global, because each reply
    ' is decoded by a new object.
    Private Shared LastAOOModeIndex As Integer

    ''' <summary>
    ''' 单台搜索
    ''' </summary>
    Public Function SingleSearch(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers from register 0x0000. The reply carries 14 data bytes and falls in
        ' DealData's length case 12, which it shares with ReadModeBasicPara, so CommandName must
        ' name the search for the reply to be decoded.
        Dim B(5) As Byte
        ' Addr goes into a Byte, so it must be 0 to 255; a larger value raises an
        ' OverflowException under VB's checked conversion.
        B(0) = Addr           '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H0
        B(4) = &H0
        B(5) = &H7
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读实时数据
    ''' </summary>
    Public Function ReadBasicPara1(ByVal Addr As Integer) As Byte()
        ' Reads 0x1A = 26 registers from 0x40. The 52 data bytes put the reply in DealData's
        ' length case 50, which turns each register pair into a voltage, current, power, power
        ' factor or frequency entry.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H40
        B(4) = &H0
        B(5) = &H1A
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读电能
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer) As Byte()
        ' Reads 8 registers from 0x0C, which hold four 32-bit energy counters. The 16-byte reply
        ' lands in DealData's case 14.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &HC
        B(4) = &H0
        B(5) = &H8
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读取越限状态
    ''' </summary>
    Public Function ReadYueXian(ByVal Addr As Integer) As Byte()
        ' Reads 4 registers from 0x64. The 8-byte reply lands in DealData's case 6, which fills
        ' ArrIsOutLimitCheck and ArrWarnRecord.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H64
        B(4) = &H0
        B(5) = &H4
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读输出遥信
    ''' </summary>
    Public Function ReadYaoXin(ByVal Addr As Byte, ByVal index As Integer) As Byte()
        ' Reads 2 points starting at point 0; the function code is chosen by index rather than
        ' being fixed.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        ' Index 0 gives function 1, decoded as ReadYaoXinOut, and index 1 gives function 2,
        ' decoded as ReadYaoXinIn; both replies go through DealReadSwitch.
        B(1) = index + 1
        B(2) = &H0
        B(3) = &H0
        B(4) = &H0
        B(5) = &H2
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置输出遥信
    ''' </summary>
    Public Function SetSwitchState(ByVal Addr As Integer, ByVal index As Integer, ByVal IsOn As Boolean) As Byte()
        ' Uses function 5, Modbus write single coil: two address bytes, then 0xFF00 to switch on
        ' or 0x0000 to switch off. The module echoes the frame, and DealData's case 5 only records
        ' SetSwitchState.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H5
        ' The coil number is split into high and low bytes; for example index 300 gives B(2) = 1
        ' and B(3) = 44, and 1 * 256 + 44 = 300.
        B(2) = index \ 256
        B(3) = index Mod 256
        If IsOn Then
            B(4) = &HFF
        Else
            B(4) = &H0
        End If
        B(5) = &H0
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读AOO模式
    ''' </summary>
    Public Function ReadAOOMode(ByVal Addr As Integer) As Byte()
        ' Reads the single mode register 0x18. The 2-byte reply falls in DealData's case 0 and is
        ' told apart from the two readbacks by CommandName.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H18
        B(4) = &H0
        B(5) = &H1
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 遥调初始值
    ''' </summary>
    Public Function YaoTiaoInitValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes one register (count 1, byte count 2) at 0x19 with function 0x10.
        ' HdYaoTiaoInitValue reads the same register back.
        Dim B(8) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H19
        B(4) = &H0
        B(5) = &H1
        B(6) = &H2
        ' Maps the 4..20 range onto 0..10000; for example 12 gives (12 - 4) / 16 * 10000 = 5000,
        ' sent as 0x13, 0x88. Values below 4 give a negative result, which cannot be stored in the
        ' Byte slots and raises an overflow.
        Dim value As Double = CLng((mv.YaoTiaoInitValue - 4) / 16 * 10000)
        B(7) = Int(value / 256)
        B(8) = value Mod 256
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 遥调值
    ''' </summary>
    Public Function YaoTiaoValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Same frame as YaoTiaoInitValue but for register 0x1C, which HdYaoTiaoValue reads back;
        ' the scaling is the same 4..20 onto 0..10000.
        Dim B(8) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H1C
        B(4) = &H0
        B(5) = &H1
        B(6) = &H2
        Dim value As Double = CLng((mv.YaoTiaoValue - 4) / 16 * 10000)
        B(7) = Int(value / 256)
        B(8) = value Mod 256
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 回读遥调输出初始值
    ''' </summary>
    Public Function HdYaoTiaoInitValue(ByVal Addr As Integer) As Byte()
        ' Reads register 0x19. DealData reverses the scaling, so a raw 5000 comes back as 5000 /
        ' 10000 * 16 + 4 = 12.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H19
        B(4) = &H0
        B(5) = &H1
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 回读遥调输出值
    ''' </summary>
    Public Function HdYaoTiaoValue(ByVal Addr As Integer) As Byte()
        ' Reads register 0x1C, decoded the same way as the initial value but stored in
        ' YaoTiaoValue.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H1C
        B(4) = &H0
        B(5) = &H1
        Return AddCrc(B)
    End Function
    ''' <summary>
    ''' 读取设备基本参数
    ''' </summary>
    Public Function ReadModeBasicPara(ByVal Addr As Integer) As Byte()
        ' Reads 7 registers from 0x04. This is the same block SetModeBasicPara writes, and the
        ' 14-byte reply lands in DealData's case 12.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H4
        B(4) = &H0
        B(5) = &H7
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置模式参数
    ''' </summary>
    Public Function SetModeBasicPara(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes the 7 registers at 0x04 that ReadModeBasicPara reads back. B(n) here corresponds
        ' to Data(n - 4) in the reply DealData decodes, so changing a byte position here needs the
        ' same change in that decoder.
        Dim B(20) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H4
        B(4) = &H0
        B(5) = &H7
        B(6) = 14
        Dim value As Double = 0
        Dim K As String = ""
        Dim bcdstr As String = ""
        K = ""
        ' Val parses the text address; the result must fit in a byte.
        B(7) = Val(mv.Addr)

        ' Builds the parity/baud byte. The high part comes from the last two characters of
        ' Bin(ParityIndex) followed by "00", and the low hex digit is BtlIndex + 3. DealData reads
        ' this back with the top two bits giving ParityIndex and a low nibble of 3..7 giving
        ' BtlIndex 0..4.
        bcdstr = Right(Bin(mv.ParityIndex, ""), 2) & "00"
        bcdstr = BCDToHex(bcdstr)
        bcdstr += Trim(Str(mv.BtlIndex + 3))
        B(8) = Val("&H" & bcdstr & "&")

        ' Ubb is sent as a whole-number 16-bit value, high byte first, and DealData rebuilds it as
        ' Data(5) * 256 + Data(6).
        value = CLng(Val(mv.Ubb))
        B(9) = Int(value / 256)
        B(10) = value Mod 256

        value = CLng(Val(mv.Ibb))
        B(11) = Int(value / 256)
        B(12) = value Mod 256

        ' The refresh time is sent in units of ten, so 200 becomes 20; DealData multiplies Data(9)
        ' by 10 to undo this. Results above 255 overflow the byte.
        value = CLng(CDbl(0.1) * Val(mv.DataUpdateTime))
        B(13) = value

        ' Builds a 4-character flag text: a leading 0, then C, B and A, with 1 meaning not
        ' positive. DealData reads A from the last position, B from the third and C from the
        ' second, so the order here must stay C, B, A.
        K = "0"
        If mv.Is_I_Positive_C Then
            K = K & "0"
        Else
            K = K & "1"
        End If
        If mv.Is_I_Positive_B Then
            K = K & "0"
        Else
            K = K & "1"
        End If
        If mv.Is_I_Positive_A Then
            K = K & "0"
        Else
            K = K & "1"
        End If
        K = BCDToHex(K)
        K = "0" & K
        B(14) = Val("&H" & K & "&")

        ' AutoUploadTimer is split into two bytes, so it has to stay within 0..65535.
        value = Val(mv.AutoUploadTimer)
        B(15) = Int(value / 256)
        B(16) = value Mod 256

        ' Pads the hex text to four digits and splits it into bytes; for example 100 gives Hex
        ' "64", then "0064", so B(17) = 0 and B(18) = 0x64.
        K = Right("000" & Hex(Val(mv.SetCalNum)), 4)
        B(17) = Val("&H" & Left(K, 2) & "&")
        B(18) = Val("&H" & Right(K, 2) & "&")

        ' The byte that pairs with reply Data(15) is always sent as zero, and DealData never reads
        ' it.
        B(19) = &H0
        Dim O1 As String
        Dim O2 As String
        Dim O3 As String

        O1 = "0"
        If mv.Bjsxxsjclfs Then O1 = "1"
        O2 = "0"
        If mv.Jzkglbwzdsc Then O2 = "1"
        O3 = "0"
        If mv.Jzyxbjzdsc Then O3 = "1"

        ' Packs the three switches below a leading 0: Bjsxxsjclfs, then Jzkglbwzdsc, then
        ' Jzyxbjzdsc in the lowest position. This matches the left, middle and right characters
        ' DealData takes from Data(16).
        B(20) = Val("&H" & BCDToHex("0" & O1 & O2 & O3) & "&")

        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 清空电能
    ''' </summary>
    Public Function ClearElec(ByVal Addr As Integer, ByVal index As Integer) As Byte()
        ' Index 4 zeroes all 8 energy registers from 0x0C. Any other index zeroes the 2 registers
        ' at 12 + 2 * index, one 32-bit counter.
        Dim B(10) As Byte
        B(0) = Addr          '模块地址
        Dim k As String
        B(1) = &H10
        ' ReDim without Preserve discards the bytes already set, which is why the address and
        ' function code are written again here.
        If index = 4 Then
            ReDim B(22)
            B(0) = Addr      '模块地址
            B(1) = &H10
            B(2) = &H0
            B(3) = &HC
            B(4) = &H0
            B(5) = &H8
            B(6) = 16
            For n = 0 To 15
                B(7 + n) = 0
            Next
        Else
            ' The start register comes from hex text split into two bytes. For index 0, Hex(12) =
            ' "C" gives "00C", so B(2) = 0 and B(3) = 0x0C. For index 2, Hex(16) = "10" gives
            ' "0010", so B(3) = 0x10.
            k = "00" + Hex(12 + index * 2)
            B(2) = "&H" & Left(k, 2)
            B(3) = "&H" & Right(k, 2)
            B(4) = &H0
            B(5) = &H2
            B(6) = 4
            For n = 0 To 3
                B(7 + n) = 0
            Next
        End If
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读开关量输出0
    ''' </summary>
    Public Function ReadSwitchState0(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from 0x20. The 6-byte reply falls in DealData's case 4 with
        ' ReadSwitchState1 and ReadI, so CommandName decides which one it is.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H20
        B(4) = &H0
        B(5) = &H3
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置开关量输出0
    ''' </summary>
    Public Function SetSwitchState0(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes the 3 registers at 0x20 read by ReadSwitchState0. The first two data bytes carry
        ' flags, and the next three carry CfTimer, FwTimer and McTimer.
        Dim B(12) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H20
        B(4) = &H0
        B(5) = &H3
        B(6) = 6
        Dim k As String = ""
        ' Builds the first flag byte from the top position down. DpType is the first position, the
        ' second is always 0, then Yxkzsn, two zeros, and IsAllowParaSwitch(0) to (2) in the
        ' lowest three. DealData reads these same positions back.
        If mv.DpType Then
            k = "10"
        Else
            k = "00"
        End If

        If mv.Yxkzsn Then
            k = k & "1"
        Else
            k = k & "0"
        End If
        k = k & "00"
        For I = 0 To 2
            If mv.IsAllowParaSwitch(I) Then
                k = k & "1"
            Else
                k = k & "0"
            End If
        Next
        ' The 8-character text is handed to BCDToHex four characters at a time, giving two hex
        ' digits that Val turns into the byte.
        B(7) = Val("&H" & BCDToHex(Left(k, 4)) & BCDToHex(Right(k, 4)) & "&")

        k = ""
        ' The second byte carries IsAllowParaSwitch(3) to (10), the first of them in the leftmost
        ' position; DealData reads positions 1..8 back into indexes 3..10.
        For I = 3 To 10
            If mv.IsAllowParaSwitch(I) Then
                k = k & "1"
            Else
                k = k & "0"
            End If
        Next
        B(8) = Val("&H" & BCDToHex(Left(k, 4)) & BCDToHex(Right(k, 4)) & "&")

        ' Format with 0 rounds to a whole number before storing it in the byte. McTimer is
        ' multiplied by 10, so 0.5 is sent as 5, and DealData multiplies by 0.1 to undo this.
        ' Results above 255 overflow.
        B(9) = Format(Val(mv.CfTimer), 0)
        B(10) = Format(Val(mv.FwTimer), 0)
        B(11) = Format(CDbl(10) * Val(mv.McTimer), 0)

        B(12) = &H0
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读开关量输出1
    ''' </summary>
    Public Function ReadSwitchState1(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from 0x23. Like ReadSwitchState0 it yields a 6-byte reply, so
        ' CommandName must name output 1.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H23
        B(4) = &H0
        B(5) = &H3
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置开关量输出1
    ''' </summary>
    Public Function SetSwitchState1(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Same layout as SetSwitchState0 but written at 0x23; a change to the bit layout must be
        ' made in both builders and in both decoders in DealData.
        Dim B(12) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H23
        B(4) = &H0
        B(5) = &H3
        B(6) = 6
        Dim k As String = ""
        If mv.DpType Then
            k = "10"
        Else
            k = "00"
        End If

        If mv.Yxkzsn Then
            k = k & "1"
        Else
            k = k & "0"
        End If
        k = k & "00"
        For I = 0 To 2
            If mv.IsAllowParaSwitch(I) Then
                k = k & "1"
            Else
                k = k & "0"
            End If
        Next
        B(7) = Val("&H" & BCDToHex(Left(k, 4)) & BCDToHex(Right(k, 4)) & "&")

        k = ""
        For I = 3 To 10
            If mv.IsAllowParaSwitch(I) Then
                k = k & "1"
            Else
                k = k & "0"
            End If
        Next
        B(8) = Val("&H" & BCDToHex(Left(k, 4)) & BCDToHex(Right(k, 4)) & "&")

        B(9) = Format(Val(mv.CfTimer), 0)
        B(10) = Format(Val(mv.FwTimer), 0)
        B(11) = Format(CDbl(10) * Val(mv.McTimer), 0)

        B(12) = &H0
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读开关量参数上限、下限
    ''' </summary>
    Public Function ReadSwitchLimit(ByVal Addr As Integer) As Byte()
        ' Reads 0x18 = 24 registers from 0x28. This covers the 12 upper-limit registers at 0x28
        ' and the 12 lower-limit registers at 0x34 that the two setters write, so DealData finds
        ' the upper values from Data(3) and the lower values from Data(27) in its case 46.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H28
        B(4) = &H0
        B(5) = &H18
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置开关量参数上限
    ''' </summary>
    Public Function SetSwitchUpperLimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes 12 registers from 0x28: eleven scaled limits, then one zero register in B(29) and
        ' B(30). The scaling divides by the same U0, Ubb, I0 and Ibb that DealData multiplies by,
        ' so these four fields in mv must hold the module's real values, not just the 250/5/1/1
        ' defaults.
        Dim B(30) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H28
        B(4) = &H0
        B(5) = &HC
        B(6) = 24
        Dim value As Double = 0
        ' Kbs is fixed at 1, so it leaves every product unchanged.
        Dim Kbs As Double = 1
        Dim Ubb1 As Double
        ' When Bjsxxsjclfs is set, voltage and current limits are sent as absolute values, and the
        ' three power limits are encoded through hex text, so negative values survive as 16-bit
        ' two's complement.
        If mv.Bjsxxsjclfs Then
            ' Voltage limits are per-unit times 10000. For example, with U0 = 250 and Ubb = 1, a
            ' limit of 300 gives 12000, sent as Int(12000 / 256) = 46 and 12000 Mod 256 = 224.
            B(7) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(0))) / mv.U0 / mv.Ubb * 10000) / 256)
            B(8) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(0))) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(9) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(1))) / mv.U0 / mv.Ubb * 10000) / 256)
            B(10) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(1))) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(11) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(2))) / mv.U0 / mv.Ubb * 10000) / 256)
            B(12) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(2))) / mv.U0 / mv.Ubb * 10000) Mod 256
            ' Current limits use I0 * Ibb instead; with I0 = 5 and Ibb = 1, a limit of 6 also
            ' gives 12000.
            B(13) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(3))) / mv.I0 / mv.Ibb * 10000) / 256)
            B(14) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(3))) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(15) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(4))) / mv.I0 / mv.Ibb * 10000) / 256)
            B(16) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(4))) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(17) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(5))) / mv.I0 / mv.Ibb * 10000) / 256)
            B(18) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(5))) / mv.I0 / mv.Ibb * 10000) Mod 256
            Ubb1 = Kbs * 65535 * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            ' Dividing by U0 * Ubb * I0 * Ibb and then by 3 gives the same scale as the else
            ' branch's division by Ubb1.
            value = Kbs * Val((mv.SwitchParaWarnUpperLimit(6))) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000 / 3
            ' Right of "0000" & Hex keeps exactly four hex digits. It pads short values and keeps
            ' only the low 16 bits of a negative one: -100 gives Hex "FFFFFFFFFFFFFF9C", so
            ' "FF9C", then 0xFF and 0x9C.
            Dim K = Right("0000" & Hex(value), 4)
            B(19) = Val("&H" & Left(K, 2) & "&")
            B(20) = Val("&H" & Right(K, 2) & "&")
            '总无功功率 
            value = Kbs / 3 * Val(mv.SwitchParaWarnUpperLimit(7)) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000
            B(21) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(22) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")
            value = CLng((Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(8))) / 3) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000)
            B(23) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(24) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")

            ' Limit 9 is only multiplied by 10000, with no voltage or current scaling; 0.9 becomes
            ' 9000, and DealData divides by 10000.
            value = Kbs * Val((mv.SwitchParaWarnUpperLimit(9))) * 10000
            B(25) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(26) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")
            '频率
            value = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnUpperLimit(10))) * 100)
            B(27) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(28) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")
            B(29) = &H0
            B(30) = &H0
        Else
            ' Ubb1 is the three-phase full-scale product that the power limits at indexes 6 to 8
            ' are divided by.
            Ubb1 = Kbs * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            ' This branch has no Math.Abs, so a negative limit produces negative bytes, which
            ' cannot be stored and raise an overflow.
            B(7) = Int(CLng(Val(mv.SwitchParaWarnUpperLimit(0)) / mv.U0 / mv.Ubb * 10000) / 256)
            B(8) = CLng(Val(mv.SwitchParaWarnUpperLimit(0)) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(9) = Int(CLng(Val(mv.SwitchParaWarnUpperLimit(1)) / mv.U0 / mv.Ubb * 10000) / 256)
            B(10) = CLng(Val(mv.SwitchParaWarnUpperLimit(1)) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(11) = Int(CLng(Val(mv.SwitchParaWarnUpperLimit(2)) / mv.U0 / mv.Ubb * 10000) / 256)
            B(12) = CLng(Val(mv.SwitchParaWarnUpperLimit(2)) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(13) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(3)) / mv.I0 / mv.Ibb * 10000) / 256)
            B(14) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(3)) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(15) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(4)) / mv.I0 / mv.Ibb * 10000) / 256)
            B(16) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(4)) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(17) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(5)) / mv.I0 / mv.Ibb * 10000) / 256)
            B(18) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(5)) / mv.I0 / mv.Ibb * 10000) Mod 256

            ' For example, with U0 = 250 and I0 = 5 (Ubb = Ibb = 1), Ubb1 = 3750, so a power limit
            ' of 3000 gives 3000 / 3750 * 10000 = 8000, sent as 31 and 64.
            B(19) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(6)) / Ubb1 * 10000) / 256)
            B(20) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(6)) / Ubb1 * 10000) Mod 256
            B(21) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(7)) / Ubb1 * 10000) / 256)
            B(22) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(7)) / Ubb1 * 10000) Mod 256
            B(23) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(8)) / Ubb1 * 10000) / 256)
            B(24) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(8)) / Ubb1 * 10000) Mod 256

            ' Same 10000 and 100 multipliers as the other branch, split with Int and Mod instead
            ' of hex text.
            B(25) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(9)) * 10000) / 256)
            B(26) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(9)) * 10000) Mod 256
            B(27) = Int(CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(10)) * 100) / 256)
            B(28) = CLng(Kbs * Val(mv.SwitchParaWarnUpperLimit(10)) * 100) Mod 256

            B(29) = &H0
            B(30) = &H0
        End If
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置开关量参数下限
    ''' </summary>
    Public Function SetSwitchLowerLimit(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Mirrors SetSwitchUpperLimit, using SwitchParaWarnLowerLimit and start register 0x34
        ' (0x28 + 12). The two builders must keep the same scaling, because DealData decodes both
        ' halves with shared formulas.
        Dim B(30) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H34
        B(4) = &H0
        B(5) = &HC
        B(6) = 24
        Dim value As Double = 0
        Dim Kbs As Double = 1
        Dim Ubb1 As Double

        ' Same absolute-value and hex-text handling as the upper-limit builder; a negative limit
        ' at index 6, 7 or 9 goes out as 16-bit two's complement.
        If mv.Bjsxxsjclfs Then
            B(7) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(0))) / mv.U0 / mv.Ubb * 10000) / 256)
            B(8) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(0))) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(9) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(1))) / mv.U0 / mv.Ubb * 10000) / 256)
            B(10) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(1))) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(11) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(2))) / mv.U0 / mv.Ubb * 10000) / 256)
            B(12) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(2))) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(13) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(3))) / mv.I0 / mv.Ibb * 10000) / 256)
            B(14) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(3))) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(15) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(4))) / mv.I0 / mv.Ibb * 10000) / 256)
            B(16) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(4))) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(17) = Int(CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(5))) / mv.I0 / mv.Ibb * 10000) / 256)
            B(18) = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(5))) / mv.I0 / mv.Ibb * 10000) Mod 256
            Ubb1 = Kbs * 65535 * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            ' Equivalent to dividing by Ubb1 from the other branch, since 3 * U0 * Ubb * I0 * Ibb
            ' appears as the separate divisions.
            value = Kbs * Val((mv.SwitchParaWarnLowerLimit(6))) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000 / 3
            Dim K = Right("0000" & Hex(value), 4)
            B(19) = Val("&H" & Left(K, 2) & "&")
            B(20) = Val("&H" & Right(K, 2) & "&")
            '总无功功率 
            value = Kbs / 3 * Val(mv.SwitchParaWarnLowerLimit(7)) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000
            B(21) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(22) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")
            value = CLng((Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(8))) / 3) / mv.U0 / mv.Ubb / mv.I0 / mv.Ibb * 10000)
            B(23) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(24) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")
            value = Kbs * Val((mv.SwitchParaWarnLowerLimit(9))) * 10000
            B(25) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(26) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")


            value = CLng(Kbs * Math.Abs(Val(mv.SwitchParaWarnLowerLimit(10))) * 100)
            B(27) = Val("&H" & Left(Right("0000" & Hex(value), 4), 2) & "&")
            B(28) = Val("&H" & Right(Right("0000" & Hex(value), 4), 2) & "&")
            B(29) = &H0
            B(30) = &H0
        Else
            ' Without Math.Abs, negative lower limits here give negative Int and Mod results,
            ' which overflow the Byte slots.
            Ubb1 = Kbs * 3 * mv.U0 * mv.Ubb * mv.I0 * mv.Ibb
            B(7) = Int(CLng(Val(mv.SwitchParaWarnLowerLimit(0)) / mv.U0 / mv.Ubb * 10000) / 256)
            B(8) = CLng(Val(mv.SwitchParaWarnLowerLimit(0)) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(9) = Int(CLng(Val(mv.SwitchParaWarnLowerLimit(1)) / mv.U0 / mv.Ubb * 10000) / 256)
            B(10) = CLng(Val(mv.SwitchParaWarnLowerLimit(1)) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(11) = Int(CLng(Val(mv.SwitchParaWarnLowerLimit(2)) / mv.U0 / mv.Ubb * 10000) / 256)
            B(12) = CLng(Val(mv.SwitchParaWarnLowerLimit(2)) / mv.U0 / mv.Ubb * 10000) Mod 256
            B(13) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(3)) / mv.I0 / mv.Ibb * 10000) / 256)
            B(14) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(3)) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(15) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(4)) / mv.I0 / mv.Ibb * 10000) / 256)
            B(16) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(4)) / mv.I0 / mv.Ibb * 10000) Mod 256
            B(17) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(5)) / mv.I0 / mv.Ibb * 10000) / 256)
            B(18) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(5)) / mv.I0 / mv.Ibb * 10000) Mod 256

            ' Scaled against three-phase full scale Ubb1, matching the decoding DealData applies
            ' to Data(39) onward.
            B(19) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(6)) / Ubb1 * 10000) / 256)
            B(20) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(6)) / Ubb1 * 10000) Mod 256
            B(21) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(7)) / Ubb1 * 10000) / 256)
            B(22) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(7)) / Ubb1 * 10000) Mod 256
            B(23) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(8)) / Ubb1 * 10000) / 256)
            B(24) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(8)) / Ubb1 * 10000) Mod 256
            B(25) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(9)) * 10000) / 256)
            B(26) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(9)) * 10000) Mod 256
            B(27) = Int(CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(10)) * 100) / 256)
            B(28) = CLng(Kbs * Val(mv.SwitchParaWarnLowerLimit(10)) * 100) Mod 256
            B(29) = &H0
            B(30) = &H0
        End If
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置输出AOO模式
    ''' </summary>
    Public Function SetAOOMode(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes the mode register 0x18 with a high byte of 0 and AOOModeIndex as the low byte, so
        ' the index must be 0..255. The echo reply from the module only sets DataType to
        ' SetAOOMode.
        Dim B(8) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H18
        B(4) = &H0
        B(5) = &H1
        B(6) = &H2
        B(7) = &H0
        B(8) = mv.AOOModeIndex
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读AOO设置值
    ''' </summary>
    Public Function ReadAOOSetValue(ByVal Addr As Integer) As Byte()
        ' Reads the 2 registers at 0x1A. The 4-byte reply falls in DealData's case 2, which scales
        ' it with LastAOOModeIndex and DcsMaxV, so a mode read must be decoded before this reply.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H1A
        B(4) = &H0
        B(5) = &H2
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 设置AOO值
    ''' </summary>
    Public Function SetAOOValue(ByVal Addr As Integer, ByVal mv As ModuleValue) As Byte()
        ' Writes AMax and AMin as two registers at 0x1A, scaled against DcsMaxV. DcsMaxV is only
        ' set when DealData decodes an AOO mode reply, so that read has to come first for the
        ' result to fit the module's current mode.
        Dim B(10) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H1A
        B(4) = &H0
        B(5) = &H2
        B(6) = &H4
        Dim value As Double
        Dim K As Double
        K = 1
        ' Mode 11 is sent in hundredths with no DcsMaxV term; for example, AMax 50 gives 5000, and
        ' DealData's case 2 turns 5000 back into 50.00.
        If mv.AOOModeIndex = 11 Then
            value = K * 100 * mv.AMax
            K = K * 100 * mv.AMin
        ElseIf mv.AOOModeIndex = 7 Or mv.AOOModeIndex = 8 Or mv.AOOModeIndex = 9 Or mv.AOOModeIndex = 12 Or mv.AOOModeIndex = 13 Or mv.AOOModeIndex = 14 Then
            value = K * 10000 * Val(mv.AMax) / DcsMaxV / 3
            K = K * 10000 * Val(mv.AMin) / DcsMaxV / 3
        Else
            ' All other modes are a fraction of DcsMaxV times 10000. With DcsMaxV = 250, AMax 250
            ' gives 10000 and AMax 125 gives 5000.
            value = K * 10000 * Val(mv.AMax) / DcsMaxV
            K = K * 10000 * Val(mv.AMin) / DcsMaxV
        End If

        ' Int keeps the whole high byte, and the Byte assignment rounds the fractional remainder.
        ' Values at or above 65536, or below 0, overflow.
        B(7) = Int(value / 256)
        B(8) = value Mod 256
        B(9) = Int(K / 256)
        B(10) = K Mod 256
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读基本参数2
    ''' </summary>
    Public Function ReadBasicPara2(ByVal Addr As Integer) As Byte()
        ' Reads 9 registers from 0x5A. The 18-byte reply falls in DealData's case 16, which fills
        ' per-phase fundamental and harmonic power entries.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H5A
        B(4) = &H0
        B(5) = &H9
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 读最大电流、最小电流、总电流
    ''' </summary>
    Public Function ReadI(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers from 0x1D (maximum, minimum and total current). The 6-byte reply
        ' shares DealData's case 4 with the switch reads, so CommandName must name the current
        ' read.
        Dim B(5) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H3
        B(2) = &H0
        B(3) = &H1D
        B(4) = &H0
        B(5) = &H3
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 清除最大电流、最小电流、总电流
    ''' </summary>
    Public Function ClearI(ByVal Addr As Integer) As Byte()
        ' Writes 0x0000 and 0xFFFF to the two registers at 0x1D that ReadI reads. The echo reply
        ' is recognised in DealData as ClearI by its start register.
        Dim B(10) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H1D
        B(4) = &H0
        B(5) = &H2
        B(6) = &H4
        B(7) = &H0
        B(8) = &H0
        B(9) = &HFF
        B(10) = &HFF
        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 清空记录
    ''' </summary>
    Public Function ClearWarnRecord(ByVal Addr As Integer) As Byte()
        ' Writes 0xFF into all four data bytes of the two registers at 0x26; the echo is mapped to
        ' ClearWarnRecord.
        Dim B(10) As Byte
        B(0) = Addr          '模块地址
        B(1) = &H10
        B(2) = &H0
        B(3) = &H26
        B(4) = &H0
        B(5) = &H2
        B(6) = &H4
        For i = 0 To 3
            B(7 + i) = &HFF
        Next

        Return AddCrc(B)
    End Function

    ''' <summary>
    ''' 对返回的数据进行处理
    ''' </summary>
    ''' <param name="Data">数据</param>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' Any exception, for example a reply shorter than the indexes a case reads, ends in the
        ' empty Catch, and the function then returns Nothing, just as it does for a failed check.
        Try
            ' A reply that fails JudgeCheck yields Nothing, so callers must test for Nothing
            ' before reading the result.
            If JudgeCheck(Data) = True Then
                ' A fresh ModuleValue is built for each reply, which is why state needed across
                ' replies lives in the Shared LastAOOModeIndex and in DcsMaxV.
                Dim mv As New ModuleValue
                ' K is always 1, so every product with K keeps its value; it only appears as a
                ' factor in the formulas.
                Dim K As Double = 1
                ' Data(1) is the function code echoed by the module. Case 3 answers reads, 16
                ' answers block writes, 5 answers a coil write, and 1 and 2 answer input-state
                ' reads.
                Select Case Data(1)
                    Case 1
                        mv.DataType = CommandType.ReadYaoXinOut
                        mv.ArrSwitchState = DealReadSwitch(Data)
                    Case 2
                        mv.DataType = CommandType.ReadYaoXinIn
                        mv.ArrSwitchState = DealReadSwitch(Data)
                    ' A coil-write echo carries nothing to decode, so only the type is recorded.
                    Case 5
                        mv.DataType = CommandType.SetSwitchState

                    Case 3
                        ' A read reply has address, function, byte count, data and a two-byte CRC,
                        ' so the length minus 7 is the data byte count minus 2. For example,
                        ' ReadBasicPara1 returns 52 data bytes and lands in case 50, and a
                        ' single-register read lands in case 0.
                        Select Case Data.Length - 7
                            Case 0
                                ' Three requests give 2-byte replies, and only CommandName tells
                                ' them apart. If it matches none of them, mv comes back with
                                ' DataType still 0.
                                If CommandName = "读取输出AOO模式" Then
                                    mv.DataType = CommandType.ReadAOOMode
                                    ' The register value is high byte times 256 plus low byte;
                                    ' this 16-bit mode number selects how DcsMaxV is set below.
                                    Dim value = K * Data(3) * 256 + Data(4)
                                    mv.AOOModeIndex = value
                                    LastAOOModeIndex = value
                                    ' DcsMaxV becomes the full-scale value for the mode. For U0 =
                                    ' 250, Ubb = 1, I0 = 5 and Ibb = 1, modes 1..3 give 250, modes
                                    ' 4..6 give 5, and the power groups give 250 * 5 / 1000 =
                                    ' 1.25. Mode 11 gives 100 and modes 10 and 24..26 give 1; a
                                    ' mode not listed leaves DcsMaxV unchanged.
                                    Select Case value
                                        Case 1, 2, 3
                                            DcsMaxV = U0 * Ubb
                                        Case 4, 5, 6
                                            DcsMaxV = I0 * Ibb
                                        Case 7, 15, 16, 17, 12, 27, 28, 29, 13, 30, 31, 32
                                            DcsMaxV = U0 * Ubb * I0 * Ibb / 1000
                                        Case 8, 18, 19, 20, 14, 33, 34, 35
                                            DcsMaxV = U0 * Ubb * I0 * Ibb / 1000
                                        Case 9, 21, 22, 23
                                            DcsMaxV = U0 * Ubb * I0 * Ibb / 1000
                                        Case 10, 24, 25, 26
                                            DcsMaxV = 1
                                        Case 11
                                            DcsMaxV = 100
                                    End Select
                                ElseIf CommandName = "回读遥调输出初始值" Then
                                    mv.DataType = CommandType.HdYaoTiaoInitValue
                                    ' Reverses the builder's 4..20 scaling; a raw 5000 becomes
                                    ' 5000 / 10000 * 16 + 4 = 12.
                                    Dim s = K * (Data(3) * 256 + Data(4))
                                    s = K * s / 10000 * 16 + 4
                                    mv.YaoTiaoInitValue = s
                                ElseIf CommandName = "回读遥调输出值" Then
                                    mv.DataType = CommandType.HdYaoTiaoValue
                                    Dim s = K * (Data(3) * 256 + Data(4))
                                    s = K * s / 10000 * 16 + 4
                                    mv.YaoTiaoValue = s
                                End If
                                ' CommandName is cleared after every 2-byte reply, so the caller
                                ' must set it again before each request whose reply has this
                                ' length.
                                CommandName = ""
                            Case 2
                                ' The mode is not in this reply, so it comes from the last decoded
                                ' mode reply; without an earlier mode read, LastAOOModeIndex and
                                ' DcsMaxV stay at their earlier or default values.
                                mv.DataType = CommandType.ReadAOOSetValue
                                mv.AOOModeIndex = LastAOOModeIndex
                                ' Each register becomes a percentage with two decimals; for
                                ' example, a raw 10000 gives 10000 * 100 / 10000 = 100.00 and a
                                ' raw 5000 gives 50.00.
                                Dim asStr = Trim(Str(Format((K * Data(3) * 256 + K * Data(4)) * 100 / 10000, "0.00")))
                                Dim BsStr = Trim(Str(Format((K * Data(5) * 256 + K * Data(6)) * 100 / 10000, "0.00")))
                                ' Mode 11 keeps the percentage text as the value, matching
                                ' SetAOOValue's hundredths encoding.
                                If mv.AOOModeIndex = 11 Then
                                    mv.AMax = Format(Val(asStr), "0.00")
                                    mv.AMin = Format(Val(BsStr), "0.00")
                                ElseIf mv.AOOModeIndex = 7 Or mv.AOOModeIndex = 8 Or mv.AOOModeIndex = 9 Or mv.AOOModeIndex = 12 Or mv.AOOModeIndex = 13 Or mv.AOOModeIndex = 14 Then
                                    mv.AMax = Format(DcsMaxV * ((Val(asStr) / 100) * 3), "0.0000")
                                    mv.AMin = Format(DcsMaxV * ((Val(BsStr) / 100) * 3), "0.0000")
                                Else
                                    ' Other modes scale the percentage by DcsMaxV; with DcsMaxV =
                                    ' 250, a raw 5000 gives 50.00, so the value is 125.00.
                                    mv.AMax = Format(DcsMaxV * ((Val(asStr) / 100)), "0.00")
                                    mv.AMin = Format(DcsMaxV * ((Val(BsStr) / 100)), "0.00")
                                End If
                            Case 4
                                ' Three requests give 6-byte replies, so CommandName picks the
                                ' decoder; it is cleared afterwards just as in case 0.
                                Dim K1 As String
                                K1 = ""
                                If CommandName = "读取开关量输出0" Then
                                    mv.DataType = CommandType.ReadSwitchState0
                                    ' Uses the same positions SetSwitchState0 writes: position 1
                                    ' is DpType, position 3 is Yxkzsn, and positions 6..8 are
                                    ' IsAllowParaSwitch(0) to (2).
                                    K1 = Right(Bin(Data(3), ""), 8)
                                    If Val(Mid(K1, 1, 1)) = "1" Then
                                        mv.DpType = True
                                    Else
                                        mv.DpType = False
                                    End If
                                    If Mid(K1, 3, 1) = "0" Then
                                        mv.Yxkzsn = False
                                    Else
                                        mv.Yxkzsn = True
                                    End If
                                    For I = 0 To 2
                                        If Val(Mid(K1, 6 + I, 1)) = 1 Then
                                            mv.IsAllowParaSwitch(I) = True
                                        Else
                                            mv.IsAllowParaSwitch(I) = False
                                        End If
                                    Next

                                    ' All eight positions of the second byte map to
                                    ' IsAllowParaSwitch(3) to (10), leftmost first.
                                    K1 = Right(Bin(Data(4), ""), 8)
                                    For I = 1 To 8
                                        If Val(Mid(K1, I, 1)) = 1 Then
                                            mv.IsAllowParaSwitch(I + 2) = True
                                        Else
                                            mv.IsAllowParaSwitch(I + 2) = False
                                        End If
                                    Next
                                    mv.CfTimer = Data(5)
                                    mv.FwTimer = Data(6)
                                    ' McTimer comes back in tenths, so a raw 5 gives 0.5, undoing
                                    ' the builder's multiplication by 10.
                                    mv.McTimer = CDbl(0.1) * Data(7)
                                ElseIf CommandName = "读取开关量输出1" Then
                                    mv.DataType = CommandType.ReadSwitchState1
                                    K1 = Right(Bin(Data(3), ""), 8)
                                    If Val(Mid(K1, 1, 1)) = "1" Then
                                        mv.DpType = True
                                    Else
                                        mv.DpType = False
                                    End If
                                    If Mid(K1, 3, 1) = "0" Then
                                        mv.Yxkzsn = False
                                    Else
                                        mv.Yxkzsn = True
                                    End If
                                    For I = 0 To 2
                                        If Val(Mid(K1, 6 + I, 1)) = 1 Then
                                            mv.IsAllowParaSwitch(I) = True
                                        Else
                                            mv.IsAllowParaSwitch(I) = False
                                        End If
                                    Next

                                    K1 = Right(Bin(Data(4), ""), 8)
                                    For I = 1 To 8
                                        If Val(Mid(K1, I, 1)) = 1 Then
                                            mv.IsAllowParaSwitch(I + 2) = True
                                        Else
                                            mv.IsAllowParaSwitch(I + 2) = False
                                        End If
                                    Next
                                    mv.CfTimer = Data(5)
                                    mv.FwTimer = Data(6)
                                    mv.McTimer = CDbl(0.1) * Data(7)

                                ElseIf CommandName = "读取电流最值与均值" Then
                                    ' Each of the three registers is scaled by I0 * Ibb / 10000
                                    ' and stored as "value,A,time" text under a fixed key in
                                    ' ValueHsh.
                                    mv.DataType = CommandType.ReadI
                                    mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                    Dim value As New Dictionary(Of String, String)
                                    ' For example, with I0 = 5 and Ibb = 1, a raw 10000 gives
                                    ' 10000 * 5 / 10000 = 5.000.
                                    Dim value1 As Double = K * Data(3) * 256 + K * Data(4)
                                    value1 = K * value1 * Ibb * I0 / 10000
                                    Dim strValue1 As String = Format(value1, "0.000") & "," & "A" & "," & mv.GatherTime
                                    value1 = K * Data(5) * 256 + K * Data(6)
                                    value1 = K * value1 * Ibb * I0 / 10000
                                    Dim strValue2 As String = Format(value1, "0.000") & "," & "A" & "," & mv.GatherTime
                                    value1 = K * Data(7) * 256 + K * Data(8)
                                    value1 = K * value1 * Ibb * I0 / 10000
                                    Dim strValue3 As String = Format(value1, "0.000") & "," & "A" & "," & mv.GatherTime
                                    value.Add("电流最大值", strValue1)
                                    value.Add("电流最小值", strValue2)
                                    value.Add("三相总电流", strValue3)
                                    mv.ValueHsh = value
                                End If
                                CommandName = ""
                            Case 6
                                ' The first register pair holds 11 over-limit flags for the upper
                                ' limits and the second holds 11 for the lower limits. The next
                                ' two pairs hold 12 warning-record flags each.
                                mv.DataType = CommandType.ReadYueXian
                                Dim YXStr As String = ""
                                ' Joins the last 3 characters of Bin(Data(3)) with 8 from
                                ' Bin(Data(4)) into 11. The loop stores position 11 in index 0 and
                                ' position 1 in index 10, so index 0 comes from the rightmost
                                ' character of Data(4).
                                YXStr = Right(Bin(Data(3), ""), 3) & Right(Bin(Data(4), ""), 8)
                                For I = 11 To 1 Step -1
                                    If Mid(YXStr, I, 1) = "1" Then
                                        mv.ArrIsOutLimitCheck(11 - I) = True
                                    Else
                                        mv.ArrIsOutLimitCheck(11 - I) = False
                                    End If
                                Next

                                ' The second pair fills indexes 11..21 in the same right-to-left
                                ' order.
                                YXStr = Right(Bin(Data(5), ""), 3) & Right(Bin(Data(6), ""), 8)
                                For I = 11 To 1 Step -1
                                    If Mid(YXStr, I, 1) = "1" Then
                                        mv.ArrIsOutLimitCheck(11 + 11 - I) = True
                                    Else
                                        mv.ArrIsOutLimitCheck(11 + 11 - I) = False
                                    End If
                                Next

                                ' Keeps the first character and the last three of Data(7) and adds
                                ' all eight of Data(8), giving 12 positions. These fill
                                ' ArrWarnRecord(0) to (11), rightmost first.
                                YXStr = Right(Bin(Data(7), ""), 8)
                                YXStr = Left(YXStr, 1) & Right(YXStr, 3)
                                YXStr = YXStr & Right(Bin(Data(8), ""), 8)

                                For I = 12 To 1 Step -1
                                    If Mid(YXStr, I, 1) = "1" Then
                                        mv.ArrWarnRecord(12 - I) = True
                                    Else
                                        mv.ArrWarnRecord(12 - I) = False
                                    End If
                                Next

                                ' The last pair fills ArrWarnRecord(12) to (23) the same way.
                                YXStr = Right(Bin(Data(9), ""), 8)
                                YXStr = Left(YXStr, 1) & Right(YXStr, 3)
                                YXStr = YXStr & Right(Bin(Data(10), ""), 8)

                                For I = 12 To 1 Step -1
                                    If Mid(YXStr, I, 1) = "1" Then
                                        mv.ArrWarnRecord(24 - I) = True
                                    Else
                                        mv.ArrWarnRecord(24 - I) = False
                                    End If
                                Next

                            Case 16
                                ' Each pair goes through BM and is scaled by one phase's
                                ' full-scale power divided by 10000, then shown in thousands (kW
                                ' or kvar).
                                mv.DataType = CommandType.ReadBasicPara2
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim value As New Dictionary(Of String, String)
                                Dim strValue As String = ""
                                ' pvalue is the single-phase full-scale product; for example, 250
                                ' * 1 * 5 * 1 = 1250.
                                Dim pvalue = K * U0 * Ubb * I0 * Ibb
                                strValue = Format((K * BM(Data(3), Data(4)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("A相基波有功功率", strValue)
                                strValue = Format((K * BM(Data(5), Data(6)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("B相基波有功功率", strValue)
                                strValue = Format((K * BM(Data(7), Data(8)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("C相基波有功功率", strValue)
                                strValue = Format((K * BM(Data(9), Data(10)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("A相谐波有功功率", strValue)
                                strValue = Format((K * BM(Data(11), Data(12)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("B相谐波有功功率", strValue)
                                strValue = Format((K * BM(Data(13), Data(14)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("C相谐波有功功率", strValue)

                                strValue = Format((K * BM(Data(15), Data(16)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("A相基波无功功率", strValue)
                                strValue = Format((K * BM(Data(17), Data(18)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("B相基波无功功率", strValue)
                                strValue = Format((K * BM(Data(19), Data(20)) * pvalue / 10000) / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("C相基波无功功率", strValue)
                                mv.ValueHsh = value
                            Case 12
                                ' Both the basic-parameter read and the single search return 14
                                ' data bytes, so only CommandName decides which layout is used; it
                                ' is cleared afterwards.
                                If CommandName = "读取设备基本参数" Then
                                    mv.DataType = CommandType.ReadModeBasicPara
                                    ' Data(4) is the parity/baud byte built by SetModeBasicPara. A
                                    ' low nibble outside 3..7 leaves BtlIndex at 0, the same as
                                    ' the 1200 setting.
                                    Dim BinStr = Right(Bin(Data(4), ""), 8)
                                    Select Case Left(BinStr, 2)
                                        Case "00"
                                            mv.ParityIndex = 0
                                        Case "01"
                                            mv.ParityIndex = 1
                                        Case "10"
                                            mv.ParityIndex = 2
                                        Case "11"
                                            mv.ParityIndex = 3
                                    End Select
                                    Select Case Right(BinStr, 4)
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
                                    ' Each of these 16-bit fields is high byte times 256 plus low
                                    ' byte, matching the builder's Int(value / 256) and Mod 256.
                                    mv.Ubb = K * Data(5) * 256 + Data(6)
                                    mv.Ibb = K * Data(7) * 256 + Data(8)
                                    mv.Addr = Data(3)
                                    ' The refresh time is stored in tens; a raw 20 gives 200.
                                    mv.DataUpdateTime = Data(9) * 10
                                    ' Only the low hex digit of Data(10) carries the direction
                                    ' flags. A is taken from the last character of the ZHuanHuan
                                    ' text, B from the third and C from the second, with "0"
                                    ' meaning positive.
                                    Dim a9 As String = Right("0" & Hex(Data(10)), 2)
                                    a9 = Right(a9, 1)
                                    a9 = ZHuanHuan(a9)
                                    If Right(a9, 1) = "0" Then
                                        mv.Is_I_Positive_A = True
                                    Else
                                        mv.Is_I_Positive_A = False
                                    End If
                                    If Mid(a9, 3, 1) = "0" Then
                                        mv.Is_I_Positive_B = True
                                    Else
                                        mv.Is_I_Positive_B = False
                                    End If
                                    If Mid(a9, 2, 1) = "0" Then
                                        mv.Is_I_Positive_C = True
                                    Else
                                        mv.Is_I_Positive_C = False
                                    End If
                                    mv.AutoUploadTimer = K * Data(11) * 256 + Data(12)
                                    mv.SetCalNum = K * Data(13) * 256 + K * Data(14)

                                    ' The last three characters of Bin(Data(16)) are, from right
                                    ' to left, Jzyxbjzdsc, Jzkglbwzdsc and Bjsxxsjclfs, matching
                                    ' the builder's last data byte.
                                    BinStr = Right(Bin(Data(16), ""), 3)
                                    If Val(Right(BinStr, 1)) = 1 Then
                                        mv.Jzyxbjzdsc = True
                                    Else
                                        mv.Jzyxbjzdsc = False
                                    End If
                                    If Val(Mid(BinStr, 2, 1)) = 1 Then
                                        mv.Jzkglbwzdsc = True
                                    Else
                                        mv.Jzkglbwzdsc = False
                                    End If
                                    If Val(Left(BinStr, 1)) = 1 Then
                                        mv.Bjsxxsjclfs = True
                                    Else
                                        mv.Bjsxxsjclfs = False
                                    End If
                                ElseIf CommandName = "单台搜索" Then
                                    mv.DataType = CommandType.SingleSearch
                                    ' Data(5) as two hex digits selects the device type text. A
                                    ' value other than D0, D1 or D2 leaves Sblx empty.
                                    Dim x2 As String = Right("00" & Hex(Data(5)), 2)
                                    Dim x3 As String
                                    Select Case x2
                                        Case "D0"
                                            mv.Sblx = "基本型"
                                        Case "D1"
                                            mv.Sblx = "扩展型"
                                        Case "D2"
                                            mv.Sblx = "定制"
                                            x3 = Right("00" & Hex(Data(6)), 2)
                                    End Select
                                    ' The version is the two hex digits of Data(6) with a dot
                                    ' between them; for example, 0x12 gives "V1.2".
                                    x3 = Right("00" & Hex(Data(6)), 2)
                                    mv.BBH = "V" & Left(x3, 1) & "." & Right(x3, 1)
                                    mv.U0 = K * Data(7) * 256 + Data(8)
                                    ' I0 is sent in tenths, so a raw 50 gives 5. Because
                                    ' ModuleValue.I0 is an Integer, a result such as 1.5 is
                                    ' rounded on assignment.
                                    mv.I0 = (K * Data(9) * 256 + Data(10)) / 10
                                    mv.Addr = Data(11)
                                    ' Decodes the baud rate and framing into SBtext using the same
                                    ' nibble codes as BtlIndex and ParityIndex. For example, a low
                                    ' nibble "0110" with top bits "01" gives "9600,e,8,1".
                                    Dim bintext As String = Right(Bin(Data(12), ""), 8)
                                    Dim SBtext As String = ""
                                    Dim bt As String = Right(bintext, 4)
                                    Select Case bt
                                        Case "0011"
                                            SBtext = "1200"
                                        Case "0100"
                                            SBtext = "2400"
                                        Case "0101"
                                            SBtext = "4800"
                                        Case "0110"
                                            SBtext = "9600"
                                        Case "0111"
                                            SBtext = "19200"
                                    End Select
                                    bt = Left(bintext, 2)
                                    Select Case bt
                                        Case "00"
                                            SBtext = SBtext & ",n,8,1"
                                        Case "01"
                                            SBtext = SBtext & ",e,8,1"
                                        Case "10"
                                            SBtext = SBtext & ",o,8,1"
                                        Case "11"
                                            SBtext = SBtext & ",n,8,2"
                                    End Select
                                    mv.Ubb = K * Data(13) * 256 + Data(14)
                                    mv.Ibb = K * Data(15) * 256 + Data(16)
                                End If
                                CommandName = ""
                            Case 14
                                Dim DNArr As New ArrayList
                                mv.DataType = CommandType.ReadElec
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim value As New Dictionary(Of String, String)
                                Dim strValue As Double = 0
                                Dim strValue1 As String = ""
                                ' Each counter is four bytes, most significant first; for example,
                                ' bytes 0, 0, 0xA8 and 0xC0 give 168 * 256 + 192 = 43200.
                                strValue = K * Data(3) * 16777216 + K * Data(4) * 65536
                                strValue = strValue + K * Data(5) * 256 + K * Data(6)
                                ' Scales the count by full-scale power over 10800000 and rounds it
                                ' to three decimals through Format. With a product of 1250, 43200
                                ' becomes 43200 * 1250 / 10800000 = 5.000.
                                strValue = Format(K * strValue * U0 * Ubb * I0 * Ibb / 10800000, "0.000")
                                strValue1 = Format(strValue, "0.000") & "," & "kWh" & "," & mv.GatherTime
                                value.Add("正向有功总电能", strValue1)
                                ' DNArr receives the four rounded numbers in the order forward
                                ' active, reverse active, forward reactive and reverse reactive,
                                ' alongside the keyed text in ValueHsh.
                                DNArr.Add(strValue)

                                strValue = K * Data(7) * 16777216 + K * Data(8) * 65536
                                strValue = strValue + K * Data(9) * 256 + K * Data(10)
                                strValue = Format(K * strValue * U0 * Ubb * I0 * Ibb / 10800000, "0.000")
                                strValue1 = Format(strValue, "0.000") & "," & "kWh" & "," & mv.GatherTime
                                value.Add("反向有功总电能", strValue1)
                                DNArr.Add(strValue)

                                strValue = K * Data(11) * 16777216 + K * Data(12) * 65536
                                strValue = strValue + K * Data(13) * 256 + K * Data(14)
                                strValue = Format(K * strValue * U0 * Ubb * I0 * Ibb / 10800000, "0.000")
                                strValue1 = Format(strValue, "0.000") & "," & "kWh" & "," & mv.GatherTime
                                value.Add("正向无功总电能", strValue1)
                                DNArr.Add(strValue)

                                strValue = K * Data(15) * 16777216 + K * Data(16) * 65536
                                strValue = strValue + K * Data(17) * 256 + K * Data(18)
                                strValue = Format(K * strValue * U0 * Ubb * I0 * Ibb / 10800000, "0.000")
                                strValue1 = Format(strValue, "0.000") & "," & "kWh" & "," & mv.GatherTime
                                value.Add("反向无功总电能", strValue1)
                                DNArr.Add(strValue)
                                mv.ValueHsh = value
                                mv.DNArr = DNArr
                            Case 50
                                ' Every entry is stored as "value,unit,time" text, all sharing one
                                ' GatherTime taken when the reply is decoded.
                                mv.DataType = CommandType.ReadBasicPara1
                                mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                                Dim value As New Dictionary(Of String, String)
                                Dim pValue = K * U0 * Ubb * I0 * Ibb
                                Dim strValue As String = ""
                                ' Phase voltages are raw times U0 * Ubb / 10000; with U0 = 250 and
                                ' Ubb = 1, a raw 8000 gives 200.000.
                                strValue = Format(K * (K * Data(3) * 256 + Data(4)) * U0 * Ubb / 10000, "0.000")
                                strValue = strValue & "," & "V" & "," & mv.GatherTime
                                value.Add("A相电压", strValue)
                                strValue = Format(K * (K * Data(5) * 256 + Data(6)) * U0 * Ubb / 10000, "0.000")
                                strValue = strValue & "," & "V" & "," & mv.GatherTime
                                value.Add("B相电压", strValue)
                                strValue = Format(K * (K * Data(7) * 256 + Data(8)) * U0 * Ubb / 10000, "0.000")
                                strValue = strValue & "," & "V" & "," & mv.GatherTime
                                value.Add("C相电压", strValue)
                                ' Phase currents use I0 * Ibb instead; with I0 = 5, a raw 10000
                                ' gives 5.000.
                                strValue = Format(K * (K * Data(9) * 256 + Data(10)) * I0 * Ibb / 10000, "0.000")
                                strValue = strValue & "," & "A" & "," & mv.GatherTime
                                value.Add("A相电流", strValue)
                                strValue = Format(K * (K * Data(11) * 256 + Data(12)) * I0 * Ibb / 10000, "0.000")
                                strValue = strValue & "," & "A" & "," & mv.GatherTime
                                value.Add("B相电流", strValue)
                                strValue = Format(K * (K * Data(13) * 256 + Data(14)) * I0 * Ibb / 10000, "0.000")
                                strValue = strValue & "," & "A" & "," & mv.GatherTime
                                value.Add("C相电流", strValue)
                                ' Total powers are scaled against three-phase full scale (3 *
                                ' pValue), then divided by 1000.
                                strValue = Format(K * BM(Data(15), Data(16)) * 3 * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("有功功率", strValue)
                                strValue = Format(K * BM(Data(17), Data(18)) * 3 * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("无功功率", strValue)
                                strValue = Format(K * (K * Data(19) * 256 + Data(20)) * 3 * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kVA" & "," & mv.GatherTime
                                value.Add("视在功率", strValue)
                                ' The power factor is just the BM result divided by 10000, with an
                                ' empty unit field.
                                strValue = Format(K * (K * BM(Data(21), Data(22))) / 10000, "0.000")
                                strValue = strValue & "," & "" & "," & mv.GatherTime
                                value.Add("功率因数", strValue)
                                ' Frequency is sent in hundredths, so a raw 5000 gives 50.000.
                                strValue = Format(K * (K * Data(23) * 256 + Data(24)) / 100, "0.000")
                                strValue = strValue & "," & "Hz" & "," & mv.GatherTime
                                value.Add("频率", strValue)

                                strValue = Format(K * BM(Data(25), Data(26)) * 3 * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("基波有功功率", strValue)

                                strValue = Format(K * BM(Data(27), Data(28)) * 3 * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("谐波有功功率", strValue)

                                strValue = Format(K * BM(Data(29), Data(30)) * 3 * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("基波无功功率", strValue)

                                ' Per-phase powers use single-phase full scale (pValue without the
                                ' factor 3).
                                strValue = Format(K * BM(Data(31), Data(32)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("A相有功功率", strValue)
                                strValue = Format(K * BM(Data(33), Data(34)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("B相有功功率", strValue)
                                strValue = Format(K * BM(Data(35), Data(36)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kW" & "," & mv.GatherTime
                                value.Add("C相有功功率", strValue)

                                strValue = Format(K * BM(Data(37), Data(38)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("A相无功功率", strValue)
                                strValue = Format(K * BM(Data(39), Data(40)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("B相无功功率", strValue)
                                strValue = Format(K * BM(Data(41), Data(42)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kvar" & "," & mv.GatherTime
                                value.Add("C相无功功率", strValue)


                                strValue = Format(K * BM(Data(43), Data(44)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kVA" & "," & mv.GatherTime
                                value.Add("A相视在功率", strValue)
                                strValue = Format(K * BM(Data(45), Data(46)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kVA" & "," & mv.GatherTime
                                value.Add("B相视在功率", strValue)
                                strValue = Format(K * BM(Data(47), Data(48)) * pValue / 10000 / 1000, "0.000")
                                strValue = strValue & "," & "kVA" & "," & mv.GatherTime
                                value.Add("C相视在功率", strValue)

                                strValue = Format(K * BM(Data(49), Data(50)) / 10000, "0.0000")
                                strValue = strValue & "," & "" & "," & mv.GatherTime
                                value.Add("A相功率因数", strValue)
                                strValue = Format(K * BM(Data(51), Data(52)) / 10000, "0.0000")
                                strValue = strValue & "," & "" & "," & mv.GatherTime
                                value.Add("B相功率因数", strValue)
                                strValue = Format(K * BM(Data(53), Data(54)) / 10000, "0.0000")
                                strValue = strValue & "," & "" & "," & mv.GatherTime
                                value.Add("C相功率因数", strValue)

                                mv.ValueHsh = value
                            Case 46
                                '开关量参数上限、下限
                                mv.DataType = CommandType.ReadSwitchLimit
                                ' value is the three-phase full-scale product, the same as Ubb1 in
                                ' the limit setters' else branch, so power limits decode back to
                                ' the values written there.
                                Dim value As Double = K * 3 * U0 * Ubb * I0 * Ibb
                                For i = 0 To 2
                                    ' Upper limits start at Data(3), and lower limits start 24
                                    ' bytes later at Data(27), because the setters' register
                                    ' blocks at 0x28 and 0x34 are read in one request. A voltage
                                    ' raw value of 12000 with U0 = 250 decodes to 300.
                                    mv.SwitchParaWarnUpperLimit(i) = (K * Data(3 + i * 2) * 256 + K * Data(4 + i * 2)) * U0 * Ubb / 10000
                                    mv.SwitchParaWarnLowerLimit(i) = Math.Abs(K * (K * Data(27 + i * 2) * 256 + Data(28 + i * 2)) * U0 * Ubb / 10000)
                                Next
                                For i = 3 To 5
                                    ' Current limits use I0 * Ibb; with I0 = 5, a raw 12000 gives
                                    ' 6.
                                    mv.SwitchParaWarnUpperLimit(i) = (K * Data(3 + i * 2) * 256 + K * Data(4 + i * 2)) * I0 * Ibb / 10000
                                    mv.SwitchParaWarnLowerLimit(i) = Math.Abs(K * (K * Data(27 + i * 2) * 256 + Data(28 + i * 2)) * I0 * Ibb / 10000)
                                Next
                                ' Index 8 is decoded without BM and with Math.Abs; index 9 is
                                ' divided by 10000 and index 10 by 100, matching the setters'
                                ' 10000 and 100 multipliers.
                                If mv.Bjsxxsjclfs = True Then
                                    mv.SwitchParaWarnUpperLimit(6) = K * BM(Data(15), Data(16)) * value / 10000
                                    mv.SwitchParaWarnUpperLimit(7) = K * BM(Data(17), Data(18)) * value / 10000
                                    mv.SwitchParaWarnUpperLimit(8) = Math.Abs(K * Data(19) * 256 + Data(20)) * value / 10000
                                    mv.SwitchParaWarnUpperLimit(9) = K * BM(Data(21), Data(22)) / 10000
                                    mv.SwitchParaWarnUpperLimit(10) = Math.Abs(K * (K * Data(23) * 256 + Data(24)) / 100)
                                    mv.SwitchParaWarnLowerLimit(6) = Format(K * BM(Data(39), Data(40)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnLowerLimit(7) = Format(K * BM(Data(41), Data(42)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnLowerLimit(8) = Format(Math.Abs(K * (K * Data(43) * 256 + K * Data(44)) * value / 10000), "0.0000")
                                    mv.SwitchParaWarnLowerLimit(9) = K * BM(Data(45), Data(46)) / 10000
                                    mv.SwitchParaWarnLowerLimit(10) = Math.Abs(K * (K * Data(47) * 256 + Data(48)) / 100)
                                Else
                                    mv.SwitchParaWarnUpperLimit(6) = Format(K * BM(Data(15), Data(16)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnUpperLimit(7) = Format(K * BM(Data(17), Data(18)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnUpperLimit(8) = Format(K * (K * Data(19) * 256 + Data(20)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnUpperLimit(9) = Format(K * BM(Data(21), Data(22)) / 10000, "0.0000")
                                    mv.SwitchParaWarnUpperLimit(10) = K * (K * Data(23) * 256 + Data(24)) / 100
                                    mv.SwitchParaWarnLowerLimit(6) = Format(K * BM(Data(39), Data(40)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnLowerLimit(7) = Format(K * BM(Data(41), Data(42)) * value / 10000, "0.0000")
                                    mv.SwitchParaWarnLowerLimit(8) = Math.Abs(K * Data(43) * 256 + Data(44)) * value / 10000
                                    mv.SwitchParaWarnLowerLimit(9) = Format(K * BM(Data(45), Data(46)) / 10000, "0.0000")
                                    mv.SwitchParaWarnLowerLimit(10) = K * (K * Data(47) * 256 + Data(48)) / 100
                                End If
                                ' Formatting with "#0.0000" and storing the result back into the
                                ' Double rounds every limit to four decimals.
                                For i = 0 To 10
                                    mv.SwitchParaWarnUpperLimit(i) = Format(mv.SwitchParaWarnUpperLimit(i), "#0.0000")
                                    mv.SwitchParaWarnLowerLimit(i) = Format(mv.SwitchParaWarnLowerLimit(i), "#0.0000")
                                Next
                        End Select
                    ' A block-write echo repeats the start register in Data(2) and Data(3). The
                    ' type is chosen from those two bytes as four hex digits, and a start register
                    ' not listed leaves DataType at 0.
                    Case 16
                        Dim s1 As String = Right("00" & Hex(Data(2)), 2) & Right("00" & Hex(Data(3)), 2)
                        Select Case s1
                            Case "001C"
                                mv.DataType = CommandType.YaoTiaoValue
                            Case "0019"
                                mv.DataType = CommandType.YaoTiaoInitValue
                            Case "0004"
                                mv.DataType = CommandType.SetModeBasicPara
                            ' Start registers 0x0C, 0x0E, 0x10 and 0x12 are the ones ClearElec
                            ' writes for index 0..3, and 0x0C is also the one it writes for index
                            ' 4.
                            Case "000C", "00" & Hex(14), "00" & Hex(16), "00" & Hex(18), "00" & Hex(12), "000E"
                                mv.DataType = CommandType.ClearElec
                            Case "0020"
                                mv.DataType = CommandType.SetSwitchState0
                            Case "0023"
                                mv.DataType = CommandType.SetSwitchState1
                            Case "0028"
                                mv.DataType = CommandType.SetSwitchUpperLimit
                            Case "0034"
                                mv.DataType = CommandType.SetSwitchLowerLimit
                            Case "0018"
                                mv.DataType = CommandType.SetAOOMode
                            Case "001A"
                                mv.DataType = CommandType.SetAOOValue
                            Case "001D"
                                mv.DataType = CommandType.ClearI
                            Case "0026"
                                mv.DataType = CommandType.ClearWarnRecord
                        End Select
                    ' Data(3) = 100 is 0x64, the register ReadYueXian reads. The flags are taken
                    ' from Data(5)..Data(8) into ArrIsOutLimitCheck in the same order as case 6,
                    ' and DataType stays 0.
                    Case 102
                        If Data(2) = 0 And Data(3) = 100 Then
                            Dim YXStr As String = ""
                            YXStr = Right(Bin(Data(5), ""), 3) & Right(Bin(Data(6), ""), 8)
                            For I = 11 To 1 Step -1
                                If Mid(YXStr, I, 1) = "1" Then
                                    mv.ArrIsOutLimitCheck(11 - I) = True
                                Else
                                    mv.ArrIsOutLimitCheck(11 - I) = False
                                End If
                            Next
                            YXStr = Right(Bin(Data(7), ""), 3) & Right(Bin(Data(8), ""), 8)
                            For I = 11 To 1 Step -1
                                If Mid(YXStr, I, 1) = "1" Then
                                    mv.ArrIsOutLimitCheck(11 + 11 - I) = True
                                Else
                                    mv.ArrIsOutLimitCheck(11 + 11 - I) = False
                                End If
                            Next
                        End If
                    ' Only the last two characters of Bin(Data(3)) are used: the rightmost sets
                    ' D00WarnSate and the one before it sets D01WarnSate.
                    Case 103
                        If Data(2) = 1 Then
                            Dim binstr As String
                            binstr = Right(Bin(Data(3), ""), 2)
                            If Right(binstr, 1) = "1" Then mv.D00WarnSate = True Else mv.D00WarnSate = False
                            If Left(binstr, 1) = "1" Then mv.D01WarnSate = True Else mv.D01WarnSate = False
                        End If
                End Select
                Return mv
            Else
                Return Nothing
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Turns the status byte of a function 1 or 2 reply into a two-element array. The two values
    ''' are taken from the end of the ZHuanHuan text of both hex digits of Data(3).
    ''' </summary>
    Private Function DealReadSwitch(ByVal Data() As Byte) As Byte()
        Dim Beg As Integer = 2
        Dim Length As Long
        Dim tmpA As String = ""
        Dim btext As String = ""
        Dim Qx(Beg - 1) As Byte
        ' Padding keeps two hex digits, so 0x05 becomes "05" and both digits are always processed.
        tmpA = Right("0" & Hex(Data(3)), 2)
        btext = ZHuanHuan(Left(tmpA, 1)) & ZHuanHuan(Right(tmpA, 1))
        Length = Len(btext)
        For I As Integer = 0 To Beg - 1
            ' Reads from the end backwards: Qx(0) takes the last character and Qx(1) the one
            ' before it.
            Qx(I) = Val(Mid(btext, Length - I, 1))
        Next
        Return Qx
    End Function

    ''' <summary>
    ''' 模块读到的数据
    ''' </summary>
    Public Class ModuleValue
        ''' <summary>
        ''' DealData fills in the fields belonging to the reply it decoded and sets DataType; the
        ''' frame builders read the same fields to build write requests.
        ''' </summary>
        Public DataType As CommandType
        Public Addr As Integer
        ''' <summary>
        ''' These defaults are what the limit builders divide by unless the caller fills in the
        ''' module's values, for example from a SingleSearch or ReadModeBasicPara result.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        ''' <summary>
        ''' 设备类型
        ''' </summary>
        Public Sblx As String
        Public BBH As String  '版本号
        Public ArrSetting As String '设定值
        Public BtlIndex As Integer    '波特率索引
        Public ParityIndex As Integer    '校验方式索引 0为N..1为E..2为O..3为2
        Public YaoTiaoInitValue As Double   '遥调初始值mA
        Public YaoTiaoValue As Double       '遥调值mA
        Public DataUpdateTime As Double     '数据刷新时间ms
        Public AutoUploadTimer As Double    '自动上传数据周期S
        Public SetCalNum As Double     '设置CT抽头数
        Public Jzyxbjzdsc As Boolean = False        '记忆越限报警自动删除
        Public Jzkglbwzdsc As Boolean = False       '记忆开关量继电器位置丢失
        Public Bjsxxsjclfs As Boolean = False        '报警上下限设置计量方式 

        Public DpType As Boolean = False              '继电器输出型式：0常开、1常闭
        Public Yxkzsn As Boolean = True              '遥信开闭动作看闭锁输入
        Public Kglscfxms As Boolean = True             '空关量输出方向模式
        ''' <summary>
        ''' Set only from function 1 or 2 replies, as the two-element array from DealReadSwitch;
        ''' otherwise it stays Nothing.
        ''' </summary>
        Public ArrSwitchState() As Byte
        ''' <summary>
        ''' Eleven entries: indexes 0..2 sit in the first flag byte and 3..10 in the second, in both
        ''' the builders and the decoder.
        ''' </summary>
        Public IsAllowParaSwitch(10) As Boolean   '各个开关量是否允许参与总线结构
        Public CfTimer, FwTimer, McTimer As Double '触发周期 复位周期 脉冲宽度
        ''' <summary>
        ''' Index layout shared by the setters and the decoder: 0..2 voltage, 3..5 current, 6..8
        ''' power scaled against three-phase full scale, 9 scaled by 10000 and 10 in hundredths.
        ''' </summary>
        Public SwitchParaWarnUpperLimit(10) As Double    '开关量对应上限报警值（1-11）          
        Public SwitchParaWarnLowerLimit(10) As Double    '开关量对应下限报警值（1-11）
        ''' <summary>
        ''' Selects the scaling in SetAOOValue and in the decoding of AOO set values; DealData fills
        ''' it from the mode reply or from LastAOOModeIndex.
        ''' </summary>
        Public AOOModeIndex As Integer
        Public AMax As Double    '最大值
        Public AMin As Double    '最小值
        ''' <summary>
        ''' Keys are the fixed Chinese labels from DealData; each value is "number,unit,time" text,
        ''' with an empty unit for power factors.
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)
        Public GatherTime As String
        '22个越限状态 前11个为上限 后11个为下限 从左至右（1-11）
        Public ArrIsOutLimitCheck(21) As Boolean
        ''' <summary>
        ''' Indexes 0..11 come from the third register pair of the over-limit reply and 12..23 from
        ''' the fourth, each filled rightmost position first.
        ''' </summary>
        Public ArrWarnRecord(23) As Boolean
        '电流方向
        Public Is_I_Positive_A As Boolean = True
        Public Is_I_Positive_B As Boolean = True
        Public Is_I_Positive_C As Boolean = True
        Public D00WarnSate As Boolean
        Public D01WarnSate As Boolean
        ''' <summary>
        ''' Filled only by the energy read, with the four counters as rounded numbers in the same
        ''' order as their ValueHsh entries.
        ''' </summary>
        Public DNArr As New ArrayList
    End Class

End Class
