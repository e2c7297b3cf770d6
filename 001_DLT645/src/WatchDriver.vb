''' <summary>
'''   通用规约表通讯处理,电表驱动
'''   通过通讯口得到的原始数据,提取出符合要求的数据
''' </summary>
Public Class WatchDriver
    ''' <summary>
    ''' Number of &amp;HFE bytes that every frame builder writes at indexes 0 to FENum-1. The whole
    ''' frame is shifted right by this count, so each index below is written as offset + FENum. It
    ''' stays 0 until a caller sets it, which gives a frame that starts directly with &amp;H68.
    ''' </summary>
    Public FENum As Integer               '参数传递时的分隔符
    ''' <summary>
    ''' 生成 读数据
    ''' </summary>
    ''' <param name="Addr">表地址,没有时就用 AAAAAAAAAAAA 或者不写入直接输入DI</param>
    ''' <param name="DI">数据标识</param>
    ''' <returns>返回一字节数组</returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByVal Addr As String, ByVal DI As String) As Byte()
        ' Builds the frame 68, six address bytes, 68, control code &H11, length 4, four DI bytes
        ' plus &H33, checksum, 16, after the FENum &HFE bytes. With FENum 0 the array holds 16
        ' bytes. The other builders follow the same pattern and differ only in the control code,
        ' the length byte and the data field.
        Dim i As Integer
        Dim cs As Double = 0
        Dim TmpAddr(5) As Byte
        Dim Tmp(3) As Byte
        Dim Data() As Byte
        Dim DIAdd As Integer
        ' Left-pads with zeros to twelve hex characters, and a longer string keeps only its
        ' rightmost twelve. For example "1234" becomes "000000001234".
        Addr = Right("000000000000" + Addr.Trim, 12)

        '把表地址拆成字节存储
        For i = 11 To 1 Step -2
            ' Walks the padded address two characters at a time from the right end, so the lowest
            ' byte goes first. For "000000001234": i=11 gives "34", i=9 gives "12", then four
            ' "00", so TmpAddr = 34 12 00 00 00 00.
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next
        '把DI拆字节存储
        DIAdd = 0
        ' Only an 8-character DI is split, and it is read right to left: "12345678" gives Tmp = 78
        ' 56 34 12. Any other length leaves Tmp at zero, so the four data bytes go out as &H33
        ' each.
        If DI.Length = 8 Then
            For i = 7 To 1 Step -2
                Tmp(DIAdd) = Val("&h" & Mid(DI, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If
        '生成要传输的数据
        ReDim Data(15 + Me.FENum)

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H11 '控制码
        Data(9 + Me.FENum) = 4    '数据长度
        For i = 10 To 13
            ' Adds &H33 to each data byte and masks to one byte so the sum can't overflow the
            ' Byte. For example &H78 becomes &HAB, and &HE0 + &H33 = &H113 becomes &H13. DataDeal0
            ' subtracts the same &H33 when it reads a reply.
            Data(i + Me.FENum) = (Tmp(i - 10) + &H33) And &HFF
        Next

        cs = 0
        ' The checksum starts at the first &H68 (index FENum), not at index 0, so the &HFE bytes
        ' never count. It ends at the last data byte, index 13 + FENum.
        For i = 0 To 13
            cs = cs + Data(i + Me.FENum)
        Next

        ' Keeps the low byte of the running sum. For example a total of &H4DF gives &HDF, which
        ' fits the Byte slot below.
        cs = CLng(cs) And &HFF
        Data(14 + Me.FENum) = cs
        Data(15 + Me.FENum) = &H16

        Return Data

    End Function
    ''' <summary>
    ''' 读电表数据方法，传入要读电表的表地址和数据标识，返回读电表时发往具配套电表的命令
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    ''' <param name="DI">数据标识</param>
    ''' <returns>返回值是一个byte数组，用于读电表发往具配套电表的命令</returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByVal Addr As String, ByVal DI As String, ByVal NN As String) As Byte()
        ' Same frame as the two-argument overload, but the length byte is 5 and a fifth data byte
        ' carries NN. The array is therefore one byte longer (17 + FENum) and the checksum covers
        ' 15 bytes.
        Dim i As Integer
        Dim cs As Double = 0
        Dim TmpAddr(5) As Byte
        Dim Tmp(3) As Byte
        Dim Data() As Byte
        Dim DIAdd As Integer
        Addr = Right("000000000000" + Addr.Trim, 12)

        DIAdd = 0
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        DIAdd = 0
        If DI.Length = 8 Then
            For i = 7 To 1 Step -2
                Tmp(DIAdd) = Val("&h" & Mid(DI, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If
        ReDim Data(16 + Me.FENum)

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H11
        Data(9 + Me.FENum) = 5
        For i = 10 To 13
            Data(i + Me.FENum) = (Tmp(i - 10) + &H33) And &HFF
        Next
        ' NN is read as a hex string, so "0A" gives 10 and is sent as &H3D. Only the low byte of
        ' NN + &H33 is kept.
        Data(14 + Me.FENum) = (Val("&h" & NN) + &H33) And &HFF
        cs = 0
        ' Sums indexes FENum to 14 + FENum: the header, the four DI bytes and the NN byte.
        For i = 0 To 14
            cs = cs + Data(i + Me.FENum)
        Next

        cs = CLng(cs) And &HFF
        Data(15 + Me.FENum) = cs
        Data(16 + Me.FENum) = &H16
        Return Data
    End Function

    Public Function ReadData(ByVal Addr As String, ByVal DI As String, ByVal ReadTime As String, ByVal NN As String) As Byte()
        ' Data field of ten bytes: four DI bytes, one NN byte and five ReadTime bytes. The array
        ' is 22 + FENum long, with the checksum at 20 + FENum and &H16 at 21 + FENum.
        Dim i As Integer
        Dim cs As Double = 0
        Dim TmpAddr(5) As Byte
        Dim Tmp(3) As Byte
        Dim ReadT(4) As Byte
        Dim Data() As Byte
        Dim DIAdd As Integer
        Addr = Right("000000000000" + Addr.Trim, 12)

        DIAdd = 0
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        DIAdd = 0
        If DI.Length = 8 Then
            For i = 7 To 1 Step -2
                Tmp(DIAdd) = Val("&h" & Mid(DI, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        ' ReadTime must be exactly ten hex characters and is reversed pairwise like the address:
        ' "0102030405" gives 05 04 03 02 01. Any other length sends five &H33 bytes.
        If ReadTime.Length = 10 Then
            For i = 9 To 1 Step -2
                ReadT(DIAdd) = Val("&h" & Mid(ReadTime, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        ReDim Data(21 + Me.FENum)

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H11
        Data(9 + Me.FENum) = 10
        For i = 10 To 13
            Data(i + Me.FENum) = (Tmp(i - 10) + &H33) And &HFF
        Next
        Data(14 + Me.FENum) = (Val("&h" & NN) + &H33) And &HFF
        ' The time bytes follow NN at data offsets 15 to 19, each with the &H33 offset.
        For i = 15 To 19
            Data(i + Me.FENum) = (ReadT(i - 15) + &H33) And &HFF
        Next
        cs = 0
        ' Checksum over 20 bytes: header, DI, NN and the five time bytes.
        For i = 0 To 19
            cs = cs + Data(i + Me.FENum)
        Next

        cs = CLng(cs) And &HFF
        Data(20 + Me.FENum) = cs
        Data(21 + Me.FENum) = &H16
        Return Data
    End Function

    Public Function ReadHXData(ByVal Addr As String, ByVal DI As String, ByVal SEQ As Integer) As Byte()
        ' Uses control code &H12 and length 5. The fifth data byte is the numeric SEQ, not a hex
        ' string.
        Dim i As Integer
        Dim cs As Double = 0
        Dim TmpAddr(5) As Byte
        Dim Tmp(3) As Byte
        Dim Data() As Byte
        Dim DIAdd As Integer
        Addr = Right("000000000000" + Addr.Trim, 12)

        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        DIAdd = 0
        If DI.Length = 8 Then
            For i = 7 To 1 Step -2
                Tmp(DIAdd) = Val("&h" & Mid(DI, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If
        ReDim Data(16 + Me.FENum)

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H12
        Data(9 + Me.FENum) = 5
        For i = 10 To 13
            Data(i + Me.FENum) = (Tmp(i - 10) + &H33) And &HFF
        Next
        ' SEQ is used as a number: 1 is sent as &H34, and only the low byte of SEQ + &H33
        ' survives, so 300 becomes &H5F.
        Data(14 + Me.FENum) = (SEQ + &H33) And &HFF
        cs = 0
        For i = 0 To 14
            cs = cs + Data(i + Me.FENum)
        Next

        cs = CLng(cs) And &HFF
        Data(15 + Me.FENum) = cs
        Data(16 + Me.FENum) = &H16
        Return Data
    End Function
    ''' <summary>
    '''  读负荷记录（单一时间点）数据的命令
    ''' </summary>
    ''' <param name="Addr">电表表号</param>
    ''' <param name="DI">数据标识</param>
    ''' <param name="N">时间（YYYYMMDDhhmmNN）</param>
    ''' <returns>返回读负荷记录的命令</returns>
    ''' <remarks></remarks>
    Public Function ReadFHData(ByVal Addr As String, ByVal DI As String, ByVal N As Integer) As Byte()
    End Function

    Public Function ReadFHData(ByVal Addr As String, ByVal DI As String, ByVal N() As Integer) As Byte()

    End Function

    ''' <summary>
    ''' 读所有电表的地址
    ''' </summary>
    ''' <returns>Byte()：读表地址所用的命令</returns>
    ''' <remarks></remarks>
    Public Function ReadAddr() As Byte()
        ' Needs no input: the address field is six &HAA bytes and the data field is empty. With
        ' FENum 0 the frame is 68 AA AA AA AA AA AA 68 13 00 DF 16. The checksum is &H68 + 6×&HAA
        ' + &H68 + &H13 = &H4DF, masked to &HDF.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        ReDim Data(11 + Me.FENum)
        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = &HAA

        Next
        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H13 '控制码
        ' A zero length byte means the checksum sits directly after it at 10 + FENum. That is why
        ' the array is only 12 + FENum bytes long.
        Data(9 + Me.FENum) = &H0  '数据长度
        For i = 0 To 9
            cs = cs + Data(i + Me.FENum)
        Next
        cs = CLng(cs) And &HFF
        Data(10 + Me.FENum) = cs

        Data(11 + Me.FENum) = &H16
        For i = 0 To Data.Length - 1
            Data(i) = Data(i) And &HFF
        Next
        Return Data
    End Function

    ''' <summary>
    ''' 设置数据
    ''' </summary>
    ''' <param name="Addr">表计地址</param>
    ''' <param name="DI">数据标识</param>
    ''' <param name="PassWord">密码</param>
    ''' <param name="UserCode">用户码</param>
    ''' <param name="Data0">要设置的内容</param>
    ''' <returns>设置命令</returns>
    ''' <remarks></remarks>
    Public Function SetData(ByVal Addr As String, ByVal DI As String, ByVal PassWord As String, ByVal UserCode As String, ByVal Data0() As Byte) As Byte()
        ' Data field layout: DI (4), password (4), user code (4), then the content bytes. The
        ' length byte is 12 + n for n content bytes, and the array holds 24 + FENum + n bytes.
        Dim i As Integer
        Dim cs As Double = 0
        Dim TmpAddr(5) As Byte
        Dim Tmp(3) As Byte
        Dim TmpPW(3) As Byte
        Dim TmpUC(3) As Byte
        Dim Data() As Byte
        Dim DataZF() As Byte
        Dim DIAdd As Integer
        ' Any exception inside the Try reaches the empty Catch, and the function then returns
        ' Nothing. Examples are Data0 being Nothing, or 12 + n exceeding 255 when it is stored in
        ' the length byte.
        Try
            Addr = Right("000000000000" + Addr.Trim, 12)

            For i = 11 To 1 Step -2
                TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
                DIAdd = DIAdd + 1
            Next

            DIAdd = 0
            If DI.Length = 8 Then
                For i = 7 To 1 Step -2
                    Tmp(DIAdd) = Val("&h" & Mid(DI, i, 2))
                    DIAdd = DIAdd + 1
                Next
            End If

            DIAdd = 1
            ' The password keeps its level byte PA in front and sends the other three reversed, as
            ' the clear and password frames do: "02123456" goes out as 02 56 34 12 before the
            ' offset. The user code is read right to left like the DI, so "12345678" goes out as
            ' 78 56 34 12. Any length other than 8 gives four zeros.
            If PassWord.Length = 8 Then
                TmpPW(0) = Val("&h" & Mid(PassWord, 1, 2))
                For i = 7 To 3 Step -2
                    TmpPW(DIAdd) = Val("&h" & Mid(PassWord, i, 2))
                    DIAdd = DIAdd + 1
                Next
            End If

            DIAdd = 0
            If UserCode.Length = 8 Then
                For i = 7 To 1 Step -2
                    TmpUC(DIAdd) = Val("&h" & Mid(UserCode, i, 2))
                    DIAdd = DIAdd + 1
                Next
            End If
            '数组位置翻转
            DIAdd = 0
            ' Copies Data0 in reverse order, growing DataZF one element at a time. {&H12, &H34}
            ' becomes {&H34, &H12} and is sent as &H67 &H45. An empty Data0 leaves DataZF
            ' unallocated, and the copy loop at 22 then runs zero times.
            For i = Data0.Length - 1 To 0 Step -1
                ReDim Preserve DataZF(DIAdd)
                DataZF(DIAdd) = Data0(i)
                DIAdd = DIAdd + 1
            Next

            ReDim Data(23 + Me.FENum + Data0.Length)

            For i = 0 To Me.FENum - 1
                Data(i) = &HFE
            Next

            Data(Me.FENum) = &H68

            For i = 1 To 6
                Data(i + Me.FENum) = TmpAddr(i - 1)
            Next

            Data(7 + Me.FENum) = &H68
            Data(8 + Me.FENum) = &H14
            ' n must stay at or below 243 so that 12 + n fits in the length byte.
            Data(9 + Me.FENum) = 12 + Data0.Length

            For i = 10 To 13
                Data(i + Me.FENum) = (Tmp(i - 10) + &H33) And &HFF
            Next

            For i = 14 To 17
                Data(i + Me.FENum) = (TmpPW(i - 14) + &H33) And &HFF
            Next

            For i = 18 To 21
                Data(i + Me.FENum) = (TmpUC(i - 18) + &H33) And &HFF
            Next

            ' Content starts at data offset 22, right after the user code, and ends at 21 + n.
            For i = 22 To 22 + Data0.Length - 1
                Data(i + Me.FENum) = (DataZF(i - 22) + &H33) And &HFF
            Next

            cs = 0
            ' Unlike the other builders, this loop counts from FENum up to the last content byte.
            ' It covers the same span: from the first &H68 to the end of the data.
            For i = Me.FENum To 21 + Me.FENum + Data0.Length
                cs = cs + Data(i)
            Next

            cs = CLng(cs) And &HFF
            Data(22 + Me.FENum + Data0.Length) = cs
            Data(23 + Me.FENum + Data0.Length) = &H16
            Return Data
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' 修改地址
    ''' </summary>
    ''' <param name="NewAddr">新表计地址</param>
    ''' <returns>返回修改地址所用的命令</returns>
    ''' <remarks></remarks>
    Public Function SetAddr(ByVal NewAddr As String) As Byte()
        ' Sent to the broadcast address (six &HAA bytes). The data field is the six bytes of the
        ' new address, lowest byte first with &H33 added. For example "1234" gives 34 12 00 00 00
        ' 00 and is sent as 67 45 33 33 33 33.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        ReDim Data(17 + Me.FENum)
        DIAdd = 0
        ' The new address is padded or truncated to twelve hex characters in the same way as in
        ' the read builders.
        NewAddr = Right("000000000000" + NewAddr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&H" & Mid(NewAddr, i, 2))
            DIAdd = DIAdd + 1
        Next

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        '表计地址
        For i = 1 To 6
            Data(i + Me.FENum) = &HAA
        Next

        Data(7 + Me.FENum) = &H68
        '控制码
        Data(8 + Me.FENum) = &H15

        '数据长度
        Data(9 + Me.FENum) = &H6

        '新表计地址
        For i = 10 To 15
            Data(i + Me.FENum) = (TmpAddr(i - 10) + &H33) And &HFF
        Next


        cs = 0
        ' Checksum over 16 bytes: the ten header bytes and the six address bytes.
        For i = 0 To 15
            cs = cs + Data(i + Me.FENum)
        Next
        cs = CLng(cs) And &HFF
        Data(16 + Me.FENum) = cs

        Data(17 + Me.FENum) = &H16
        Return Data
    End Function

    ''' <summary>
    ''' 设置电表时间
    ''' </summary>
    ''' <param name="TimeData">时间值：时0~分0,秒1~日2,月3~年4,(是BCD)</param>
    ''' <returns>设置电表时间命令</returns>
    ''' <remarks></remarks>
    Public Function SetTime(ByVal TimeData() As Byte) As Byte()
        ' Address field is six &H99 bytes, control code &H08 and six data bytes. The frame carries
        ' no meter address, so it needs no Addr argument. TimeData must have at least six
        ' elements, otherwise IndexOutOfRangeException leaves the method, because there is no Try
        ' here.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        ReDim Data(17 + Me.FENum)
        DIAdd = 0
        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = &H99
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H8
        Data(9 + Me.FENum) = &H6
        For i = 10 To 15
            ' Val("&H" & Hex(b)) gives b back (&H59 becomes "59" becomes &H59), so each byte goes
            ' out as given plus &H33. The byte order is the caller's; nothing is reversed here.
            Data(i + Me.FENum) = (Val("&H" & Hex(TimeData(i - 10))) + &H33) And &HFF
        Next
        cs = 0
        For i = 0 To 15
            cs = cs + Data(i + Me.FENum)
        Next
        cs = CLng(cs) And &HFF
        Data(16 + Me.FENum) = cs
        Data(17 + Me.FENum) = &H16
        Return Data
    End Function

    Public Function SetDJData(ByVal Addr As String, ByVal N() As Integer) As Byte()
        ' Control code &H16 with four data bytes taken straight from N. N must have exactly four
        ' elements, otherwise the data field stays zero and is sent as four &H33 bytes. Only the
        ' low byte of each N(i) + &H33 is kept.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        ReDim Data(15 + Me.FENum)
        DIAdd = 0
        Addr = Right("000000000000" + Addr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next
        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H16
        Data(9 + Me.FENum) = 4
        If N.Length = 4 Then
            For i = 0 To 3
                Data(10 + i + Me.FENum) = (N(i) + &H33) And &HFF
            Next
        End If
        cs = 0
        For i = 0 To 13
            cs = cs + Data(i + Me.FENum)
        Next
        cs = CLng(cs) And &HFF
        Data(14 + Me.FENum) = cs
        Data(15 + Me.FENum) = &H16
        Return Data
    End Function

    Public Function SetBTLData(ByVal Addr As String, ByVal BTL As Integer) As Byte()
        Dim ByTL As Byte
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        '600  1位
        '1200 2位
        '2400 3位
        '4800 4位
        '9600 5位
        '19200 6位
        ReDim Data(12 + Me.FENum)
        ' Maps each listed rate to a single set bit, from 2 (600) up to 64 (19200), doubling with
        ' each rate. A rate not listed leaves ByTL at 0, which is sent as &H33.
        Select Case BTL
            Case 600
                ByTL = 2
            Case 1200
                ByTL = 4
            Case 2400
                ByTL = 8
            Case 4800
                ByTL = 16
            Case 9600
                ByTL = 32
            Case 19200
                ByTL = 64
        End Select

        DIAdd = 0
        Addr = Right("000000000000" + Addr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next
        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H17
        Data(9 + Me.FENum) = 1
        ' One data byte, the rate bit plus &H33. For example 9600 gives &H20 + &H33 = &H53.
        Data(10 + Me.FENum) = (ByTL + &H33) And &HFF

        cs = 0
        ' Checksum over 11 bytes: the ten header bytes and the rate byte.
        For i = 0 To 10
            cs = cs + Data(i + Me.FENum)
        Next
        cs = CLng(cs) And &HFF
        Data(11 + Me.FENum) = cs
        Data(12 + Me.FENum) = &H16
        Return Data
    End Function

    ''' <summary>
    ''' 电表最大需量清零
    ''' </summary>
    ''' <param name="Addr">电表地址</param>
    ''' <param name="PassWord"></param>
    ''' <param name="UserCode"></param>
    ''' <returns>用于设置电表命令</returns>
    ''' <remarks></remarks>
    Public Function SetMaxXLZero(ByVal Addr As String, ByVal PassWord As String, ByVal UserCode As String) As Byte()
        ' Control code &H19, length 8: the password's four bytes followed by the user code's four
        ' bytes. The array is 20 + FENum bytes. SetWatchZero builds the same layout with &H1A, so
        ' a layout change here needs the same change there.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        Dim Pwd() As Byte
        Dim Ucd() As Byte

        ReDim Data(19 + Me.FENum)
        ReDim Pwd(3)
        ReDim Ucd(3)
        DIAdd = 0
        ' The password is split left to right, so "01AABBCC" gives Pwd = 01 AA BB CC. The
        ' reordering happens when it is written below. A length other than 8 leaves all four bytes
        ' zero.
        If PassWord.Length = 8 Then
            For i = 1 To 7 Step 2
                Pwd(DIAdd) = Val("&h" & Mid(PassWord, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        If UserCode.Length = 8 Then
            ' The user code is also split left to right here and is reversed only when it is
            ' written at offset 14.
            For i = 1 To 7 Step 2
                Ucd(DIAdd) = Val("&h" & Mid(UserCode, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        Addr = Right("000000000000" + Addr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H19
        Data(9 + Me.FENum) = 8

        ' Pwd always has four elements from the ReDim above, so this block runs every time. Pwd(0)
        ' goes first, then Pwd(3), Pwd(2), Pwd(1): "01AABBCC" is sent as 01 CC BB AA, which
        ' becomes 34 FF EE DD after the offset.
        If Pwd.Length = 4 Then
            Data(10 + Me.FENum) = (Pwd(0) + &H33) And &HFF
            DIAdd = 0
            For i = 3 To 1 Step -1
                Data(11 + DIAdd + Me.FENum) = (Pwd(i) + &H33) And &HFF
                DIAdd = DIAdd + 1
            Next
        End If


        ' The user code is fully reversed: "11223344" is sent as 44 33 22 11, which becomes 77 66
        ' 55 44 after the offset.
        If Ucd.Length = 4 Then
            DIAdd = 0
            For i = 3 To 0 Step -1
                Data(14 + DIAdd + Me.FENum) = (Ucd(i) + &H33) And &HFF
                DIAdd = DIAdd + 1
            Next
        End If

        cs = 0
        ' Checksum over 18 bytes: the ten header bytes plus the eight password and user-code
        ' bytes.
        For i = 0 To 17
            cs = cs + Data(i + Me.FENum)

        Next
        cs = CLng(cs) And &HFF
        Data(18 + Me.FENum) = cs
        Data(19 + Me.FENum) = &H16
        Return Data
    End Function


    ''' <summary>
    ''' 设置电表清零方法，传入电表地址，密码，用户码，数据标识，返回设置电表数据为零命令
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    ''' <param name="PassWord">密码</param>
    ''' <param name="UserCode">用户码</param>
    ''' <returns>返回值是一个byte数组，用于设置电表数据为零命令</returns>
    ''' <remarks></remarks>
    Public Function SetWatchZero(ByVal Addr As String, ByVal PassWord As String, ByVal UserCode As String) As Byte()
        ' Same field order and byte handling as SetMaxXLZero; only the control code &H1A differs.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        Dim Pwd() As Byte
        Dim Ucd() As Byte

        ReDim Data(19 + Me.FENum)
        ReDim Pwd(3)
        ReDim Ucd(3)
        DIAdd = 0
        If PassWord.Length = 8 Then
            For i = 1 To 7 Step 2
                Pwd(DIAdd) = Val("&h" & Mid(PassWord, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        If UserCode.Length = 8 Then
            For i = 1 To 7 Step 2
                Ucd(DIAdd) = Val("&h" & Mid(UserCode, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        Addr = Right("000000000000" + Addr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H1A
        Data(9 + Me.FENum) = 8

        ' Password at data offsets 10 to 13, with the first byte kept in front and the other three
        ' reversed, exactly as in SetMaxXLZero.
        If Pwd.Length = 4 Then
            Data(10 + Me.FENum) = (Pwd(0) + &H33) And &HFF
            DIAdd = 0
            For i = 3 To 1 Step -1
                Data(11 + DIAdd + Me.FENum) = (Pwd(i) + &H33) And &HFF
                DIAdd = DIAdd + 1
            Next
        End If


        If Ucd.Length = 4 Then
            DIAdd = 0
            For i = 3 To 0 Step -1
                Data(14 + DIAdd + Me.FENum) = (Ucd(i) + &H33) And &HFF
                DIAdd = DIAdd + 1
            Next
        End If

        cs = 0
        ' Checksum over 18 bytes, from the first &H68 through the last user-code byte.
        For i = 0 To 17
            cs = cs + Data(i + Me.FENum)

        Next
        cs = CLng(cs) And &HFF
        Data(18 + Me.FENum) = cs
        Data(19 + Me.FENum) = &H16
        Return Data

    End Function
    ''' <summary>
    ''' 电表编程次数清零
    ''' </summary>
    ''' <param name="Addr">表地址</param>
    ''' <param name="PassWord">密码</param>
    ''' <param name="UserCode">用户码</param>
    ''' <param name="DI">预置方案号（00-FF）；预留</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetWarnZero(ByVal Addr As String, ByVal PassWord As String, ByVal UserCode As String, ByVal DI As String) As Byte()
        ' Control code &H1B, length 12: password (4), user code (4), then the DI value (4). The
        ' array is 24 + FENum bytes, with the checksum at 22 + FENum.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        Dim Pwd() As Byte
        Dim Ucd() As Byte
        Dim Tmp() As Byte

        ReDim Data(23 + Me.FENum)
        ReDim Pwd(3)
        ReDim Ucd(3)
        ReDim Tmp(3)

        DIAdd = 0
        ' DI is split left to right into Tmp and written reversed at offsets 18 to 21. For example
        ' "00000001" gives Tmp = 00 00 00 01 and is sent as 01 00 00 00, which is 34 33 33 33
        ' after the offset.
        If DI.Length = 8 Then
            For i = 1 To 7 Step 2
                Tmp(DIAdd) = Val("&h" & Mid(DI, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If


        DIAdd = 0
        If PassWord.Length = 8 Then
            For i = 1 To 7 Step 2
                Pwd(DIAdd) = Val("&h" & Mid(PassWord, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        If UserCode.Length = 8 Then
            For i = 1 To 7 Step 2
                Ucd(DIAdd) = Val("&h" & Mid(UserCode, i, 2))
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        Addr = Right("000000000000" + Addr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H1B
        Data(9 + Me.FENum) = 12

        If Pwd.Length = 4 Then
            Data(10 + Me.FENum) = (Pwd(0) + &H33) And &HFF
            DIAdd = 0
            For i = 3 To 1 Step -1
                Data(11 + DIAdd + Me.FENum) = (Pwd(i) + &H33) And &HFF
                DIAdd = DIAdd + 1
            Next
        End If


        If Ucd.Length = 4 Then
            DIAdd = 0
            For i = 3 To 0 Step -1
                Data(14 + DIAdd + Me.FENum) = (Ucd(i) + &H33) And &HFF
                DIAdd = DIAdd + 1
            Next
        End If

        DIAdd = 0
        ' This block has no length guard because Tmp always has four elements. An unsplit DI stays
        ' at zero and is sent as &H33 bytes.
        For i = 3 To 0 Step -1
            Data(18 + DIAdd + Me.FENum) = (Tmp(i) + &H33) And &HFF
            DIAdd = DIAdd + 1
        Next

        cs = 0
        ' Checksum over 22 bytes, through the last DI byte.
        For i = 0 To 21
            cs = cs + Data(i + Me.FENum)

        Next
        cs = CLng(cs) And &HFF
        Data(22 + Me.FENum) = cs
        Data(23 + Me.FENum) = &H16
        Return Data
    End Function

    ''' <summary>
    ''' 设置电表密码，需传入电表地址，数据标识，新旧密码，返回设置电表密码命令
    ''' </summary>
    ''' <param name="Addr">电表地址</param>
    ''' <param name="DI">数据标识</param>
    ''' <param name="PassWord_Old">旧密码</param>
    ''' <param name="PassWord_New">新密码</param>
    ''' <returns>返回值是一个byte数组，用于设置电表密码命令</returns>
    ''' <remarks></remarks>
    Public Function SetPassWord(ByVal Addr As String, ByVal DI As String, ByVal PassWord_Old As String, ByVal PassWord_New As String) As Byte()
        ' Control code &H18, length 12: DI (4), old password (4), new password (4). Unlike the
        ' other builders, DI and both passwords are zero-padded to eight characters rather than
        ' required to be exactly eight.
        Dim i As Integer
        Dim cs As Double = 0
        Dim Data() As Byte
        Dim TmpAddr(5) As Byte
        Dim DIAdd As Integer
        Dim OldPW() As Byte
        Dim NewPW() As Byte
        Dim TmpDI() As Byte

        ReDim Data(23 + Me.FENum)
        ReDim OldPW(3)
        ReDim NewPW(3)
        ReDim TmpDI(3)

        '将输入的DI转成byte()
        DIAdd = 0
        ' Short input is padded and long input is cut to its rightmost eight characters: "123"
        ' becomes "00000123".
        DI = Right("00000000" + DI.Trim, 8)
        For i = 1 To 7 Step 2
            TmpDI(DIAdd) = Val("&h" & Mid(DI, i, 2))
            DIAdd = DIAdd + 1
        Next

        '将输入的旧密码OldPW转成byte()
        DIAdd = 0
        PassWord_Old = Right("00000000" + PassWord_Old.Trim, 8)
        For i = 1 To 7 Step 2
            OldPW(DIAdd) = Val("&h" & Mid(PassWord_Old, i, 2))
            DIAdd = DIAdd + 1
        Next

        '将输入的新密码NewPW转成byte()
        PassWord_New = Right("00000000" + PassWord_New.Trim, 8)
        DIAdd = 0
        For i = 1 To 7 Step 2
            NewPW(DIAdd) = Val("&h" & Mid(PassWord_New, i, 2))
            DIAdd = DIAdd + 1
        Next
        '将输入的电表地址Addr转成byte()
        DIAdd = 0
        Addr = Right("000000000000" + Addr.Trim, 12)
        For i = 11 To 1 Step -2
            TmpAddr(DIAdd) = Val("&h" & Mid(Addr, i, 2))
            DIAdd = DIAdd + 1
        Next

        For i = 0 To Me.FENum - 1
            Data(i) = &HFE
        Next

        Data(Me.FENum) = &H68

        For i = 1 To 6
            Data(i + Me.FENum) = TmpAddr(i - 1)
        Next

        Data(7 + Me.FENum) = &H68
        Data(8 + Me.FENum) = &H18
        Data(9 + Me.FENum) = 12

        DIAdd = 0
        ' Writes TmpDI(3) down to TmpDI(0), so DI "12345678" goes out as 78 56 34 12 before the
        ' offset. This is the same order the read builders produce.
        For i = 13 To 10 Step -1
            Data(10 + DIAdd + Me.FENum) = (TmpDI(i - 10) + &H33) And &HFF '01 03 04 00
            DIAdd = DIAdd + 1
        Next

        ' The old password keeps its first byte in front, and the loop below writes OldPW(3),
        ' OldPW(2), OldPW(1). For example "02123456" is sent as 02 56 34 12.
        Data(14 + Me.FENum) = (OldPW(0) + &H33) And &HFF

        DIAdd = 0
        For i = 17 To 15 Step -1
            Data(15 + DIAdd + Me.FENum) = (OldPW(i - 14) + &H33) And &HFF
            DIAdd = DIAdd + 1
        Next

        ' The new password gets the same ordering at data offsets 18 to 21.
        Data(18 + Me.FENum) = (NewPW(0) + &H33) And &HFF
        DIAdd = 0
        For i = 21 To 19 Step -1
            Data(19 + DIAdd + Me.FENum) = (NewPW(i - 18) + &H33) And &HFF
            DIAdd = DIAdd + 1
        Next
        cs = 0
        For i = 0 To 21
            cs = cs + Data(i + Me.FENum)
        Next

        cs = CLng(cs) And &HFF
        Data(22 + Me.FENum) = cs

        Data(23 + Me.FENum) = &H16

        Return Data
    End Function
    ''' <summary>
    ''' 解读返回数据
    ''' </summary>
    ''' <param name="Data">返回的数据</param>
    ''' <returns>处理后的数据</returns>
    ''' <remarks></remarks>
    Public Function DataDeal0(ByVal Data() As Byte) As DataOut
        ' Checks a reply frame received as raw bytes and fills a DataOut. The checks run in order:
        ' minimum size, locating the first &H68, length, checksum. The first check that fails sets
        ' an ErrorInfo text and leaves IsSuccess False.
        Dim i As Integer

        Dim DataOut As New DataOut
        Dim BuF() As Byte
        Dim Cs As Double = 0
        Dim Tmp As String = ""
        Dim DataNum As Integer
        Dim DINum As Integer
        Dim iStart As Integer
        Try
            BuF = Data
            DataNum = BuF.Length

            '向dataOut中传数据

            DataOut.IsSuccess = False

            ' Eleven or more bytes are needed before any search, otherwise the reply is reported
            ' as "数据长度不足".
            If DataNum > 10 Then
                '先找到68 开始的点
                iStart = -1
                ' Finds the first i with &H68 (decimal 104) at both i and i + 7. Leading &HFE
                ' bytes or other bytes before the frame are skipped this way.
                For i = 0 To UBound(BuF) - 7
                    If BuF(i) = 104 And BuF(i + 7) = 104 Then
                        iStart = i
                        Exit For
                    End If
                Next

                '射频卡的结尾直接从68修改到最后
                If iStart = -1 Then
                    DataOut.IsSuccess = False
                    Return DataOut
                End If

                ' From the first &H68 to the end of the buffer there must be exactly L + 12 bytes:
                ' 68, six address bytes, 68, C, L, L data bytes, CS and 16. For example L = 6
                ' needs 18 bytes, so any extra byte after the end makes the check fail.
                If DataNum - iStart = BuF(9 + iStart) + 12 Then '数据处理--------

                    '对数据进行累加校验-------------------------------------------------------
                    Cs = 0
                    ' Sums from the first &H68 up to the byte before the checksum and compares the
                    ' low byte with BuF(DataNum - 2). The final &H16 is not compared.
                    For i = iStart To DataNum - 3
                        Cs = Cs + BuF(i)
                    Next
                    Cs = CLng(Cs) And &HFF
                    '----------------------------------------------------------------
                    If Cs = BuF(DataNum - 2) Then '检查正确，结束

                        If BuF(0 + iStart) = 104 And BuF(7 + iStart) = 104 Then  '起始码正确

                            '处理地址--------------------------------------------------------

                            Tmp = ""
                            ' Reads the address bytes from last to first, so 34 12 00 00 00 00
                            ' becomes "000000001234". This is the same text the frame builders
                            ' accept as Addr.
                            For i = 6 + iStart To 1 + iStart Step -1
                                Tmp = Tmp + "" & Right("00" & Hex(BuF(i)).ToString(), 2)
                            Next
                            DataOut.Addr = Tmp
                            DataOut.ErrorInfo = ""
                            DataOut.KZM = BuF(8 + iStart)

                            ' IsSuccess is True for every frame that passes the checks, including
                            ' the error-reply control codes below. Callers must look at KZM and
                            ' ErrorInfo to tell them apart.
                            DataOut.IsSuccess = True
                            '如果正确--------------------------------------

                            Select Case BuF(8 + iStart)
                                Case &H91, &H92, &H93, &H18 '--------如果是读数据,
                                    DataOut.IsHx = False

                                    Tmp = ""
                                    For i = 13 To 10 Step -1
                                        ' Subtracting &H33 from a Byte gives an Integer that can
                                        ' be negative. Hex of -1 is "FFFFFFFF", and Right(..., 2)
                                        ' keeps "FF", so the low byte still comes out right.
                                        ' Reading offsets 13 down to 10 turns 78 56 34 12 into
                                        ' "12345678", the DI string the read builders take.
                                        Tmp = Tmp + "" & Right("00" & Hex(BuF(i + iStart) - &H33), 2)
                                    Next
                                    DataOut.DI = Tmp

                                    '读出内容
                                    '数据内容长度
                                    DINum = BuF(9 + iStart) - 4

                                    ' The payload is everything after the four DI bytes, L - 4
                                    ' bytes starting at offset 14, each with &H33 removed.
                                    ReDim DataOut.Data(0 To DINum - 1)
                                    For i = 0 To DINum - 1
                                        DataOut.Data(i) = (BuF(14 + iStart + i) - &H33) And &HFF
                                    Next

                                ' Same DI and payload extraction as the read case; only IsHx is
                                ' set to True for these two control codes.
                                Case &HB1, &HB2 '---------负荷数据
                                    DataOut.IsHx = True
                                    Tmp = ""
                                    For i = 13 To 10 Step -1
                                        Tmp = Tmp + "" & Right("00" & Hex(BuF(i + iStart) - &H33), 2)
                                    Next
                                    DataOut.DI = Tmp

                                    '读出内容
                                    '数据内容长度
                                    DINum = BuF(9 + iStart) - 4

                                    ReDim DataOut.Data(0 To DINum - 1)
                                    For i = 0 To DINum - 1
                                        DataOut.Data(i) = (BuF(14 + iStart + i) - &H33) And &HFF
                                    Next

                                Case &H94, &H95, &H96, &H99, &H9A, &H9B
                                    DataOut.IsHx = False
                                    ' For these control codes no data is read, and Data is set to
                                    ' a single zero byte.
                                    ReDim DataOut.Data(0 To 0)
                                    DataOut.Data(0) = 0
                                Case &H97 '--------------------------------------------
                                    DataOut.IsHx = False
                                    ReDim DataOut.Data(0 To 0)
                                    ' One data byte at offset 10, without a DI in front.
                                    DataOut.Data(0) = (BuF(10 + iStart) - &H33) And &HFF
                                Case &H98
                                    DataOut.IsHx = False
                                    ' Four data bytes starting at offset 10, without a DI in
                                    ' front.
                                    ReDim DataOut.Data(0 To 3)
                                    For i = 0 To 3
                                        DataOut.Data(i) = (BuF(10 + iStart + i) - &H33) And &HFF
                                    Next

                                    '这里添加错误处理代码,电表出错，返回的控制码加&HC0处理，数据域只返回一个状态字节，
                                Case &HD1, &HD2, &HD6, &HD7, &HD8, &HD9, &HDA, &HDB, &HD4
                                    DataOut.IsHx = False
                                    ' The reply carries one status byte at offset 10. DataDeal3
                                    ' turns it into message texts, which are appended to
                                    ' ErrorInfo, each followed by a space.
                                    Dim ErrData(0) As Byte
                                    ErrData(0) = (BuF(10 + iStart) - &H33) And &HFF
                                    Dim errorInfo() As String = DataDeal3(ErrData, "错误信息字")
                                    If Not errorInfo Is Nothing Then
                                        If errorInfo.Length > 0 Then
                                            For Each tmpinfo As String In errorInfo
                                                DataOut.ErrorInfo &= tmpinfo.Trim + " "
                                            Next
                                        End If
                                    End If
                            End Select
                        Else
                            DataOut.ErrorInfo = "起始码不正确"
                        End If
                    Else
                        DataOut.ErrorInfo = "校验不正确"
                    End If
                Else
                    DataOut.ErrorInfo = "数据长度不正确"
                End If
            Else
                DataOut.ErrorInfo = "数据长度不足"
            End If
            ' A control code that matches no Case still returns IsSuccess True with the address
            ' and KZM filled but with no data. An exception anywhere above leaves the empty Catch,
            ' and the function returns Nothing.
            Return DataOut
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' CT仪数据处理
    ''' </summary>
    ''' <param name="DataIn"></param>
    ''' <returns>数据处理后的值</returns>
    ''' <remarks></remarks>
    Public Function DataDeal2(ByVal DataIn As DataIn) As DataOut
        ' Splits DataIn.Data into one value per order row. Each row supplies 数据长度, 小数位数, 符号位,
        ' 数据项名称 and 命令序号. The rows are consumed in order, and a running offset Add moves through
        ' the bytes.
        Dim i As Integer
        Dim tmpData As New DataOut
        Dim bytData() As Byte
        Dim isfu As Boolean
        Try
            '20100128修改 DataDeal2 相应DataDeal1的修改
            isfu = False
            Dim dtOrder() As DataRow
            dtOrder = DataIn.OrderRow

            tmpData.Data = DataIn.Data
            bytData = DataIn.Data
            '数据处理---------

            Dim Tmp As String
            Dim Len As Integer
            Dim Add As Integer
            Dim m As Integer

            ' With no order rows, the result only carries a copy of the raw Data, and DataValue
            ' stays unset.
            If DataIn.OrderRow.Length > 0 Then
                Len = 0
                Add = 0
                For Each dr As DataRow In DataIn.OrderRow
                    If Not IsDBNull(dr.Item("数据长度")) Then
                        Len += CDbl(Val(dr.Item("数据长度")))   '数据长度之和
                    End If
                Next
                ' The row lengths must add up to exactly the data length; if they don't, no values
                ' are produced. Rows with a null 数据长度 count as zero here and are skipped below
                ' without moving Add.
                If Len = DataIn.Data.Length Then
                    For i = 0 To dtOrder.Length - 1
                        If Not IsDBNull(dtOrder(i).Item("数据长度")) Then
                            isfu = False
                            ' DataValue is indexed by the row number, so a skipped row earlier in
                            ' the list leaves an empty slot at its index.
                            ReDim Preserve tmpData.DataValue(i)
                            '使用 Val(Hex(数据))时 16#..  特殊符号处理
                            Tmp = ""
                            Len = dtOrder(i).Item("数据长度")
                            If InStr(1, dtOrder(i).Item("数据项名称").ToString(), "ASCII码") > 0 Then
                                ' ASCII fields are read from the highest byte down, so bytes &H41
                                ' &H42 give "BA".
                                For m = Len - 1 To 0 Step -1
                                    Tmp &= Chr(bytData(Add + m))
                                Next
                            Else
                                ' Other fields become hex digits with the highest byte first, so
                                ' bytes 56 34 12 give "123456".
                                For m = Len - 1 To 0 Step -1
                                    Tmp = Tmp & Right("0" & Hex(bytData(Add + m)), 2)
                                Next
                            End If

                            Dim multiple As Double = 1

                            ' When the top byte is above 127, bit 7 is cleared and the sign
                            ' becomes -1. The top byte is then rebuilt from its remaining digits,
                            ' so Val(Tmp) gives the magnitude. For example "812345" becomes
                            ' "12345".
                            If dtOrder(i).Item("符号位") = True Then
                                Dim rval As String = Mid(Tmp, 1, 2)
                                If Val("&h" & rval) > 127 Then
                                    multiple = -1
                                    isfu = True
                                    Dim qvfyz As Long = Val("&h" & rval) And 127
                                    rval = qvfyz.ToString()
                                End If
                                Tmp = Right(("0" + Val(rval)), 2) + Mid(Tmp, 3, Len * 2 - 2)
                            End If

                            ' Add must move forward before Len is reused below for the number of
                            ' decimals.
                            Add = Add + Len    'index增加

                            Len = dtOrder(i).Item("小数位数")

                            Dim dOut As New DataOut2
                            If Len <> 0 Then
                                ' Divides by 10 to the power of the decimals. "123456" with 2
                                ' decimals gives 1234.56, and the signed "812345" with 2 decimals
                                ' gives -123.45. Zero decimals keep the digit string as text.
                                dOut.DataValue = (multiple * Val(Tmp) / (10 ^ Len)).ToString   '进行小数位数调整，将多余的0去掉，并加入小数点
                            Else
                                dOut.DataValue = Tmp
                            End If

                            dOut.DataName = CStr(dtOrder(i).Item("数据项名称"))
                            dOut.OrderID = CStr(dtOrder(i).Item("命令序号"))
                            tmpData.DataValue(i) = dOut
                        End If
                    Next
                End If
            End If
            '------------
            DataDeal2 = tmpData
        Catch ex As Exception
            ' On an exception the values filled so far are still returned.
            DataDeal2 = tmpData
        End Try
    End Function
    ''' <summary>
    ''' 错误信息字数据处理
    ''' </summary>
    ''' <param name="Arr">错误信息字取出的值</param>
    ''' <param name="StatusName">控制码类型（错误信息字）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DataDeal3(ByVal Arr() As Byte, ByVal StatusName As String) As String()
        ' Only StatusName "错误信息字" with exactly one byte is decoded. Anything else, or a byte with
        ' no flagged position, returns Nothing.
        Dim i As Integer
        Dim ret() As String = Nothing
        Dim retS As String
        Try
            If StatusName = "错误信息字" Then
                If Arr.Length = 1 Then
                    ' The byte becomes two hex digits, and each digit is passed through
                    ' LocalData.ZHuanHuan. The results are joined into one string whose characters
                    ' are tested as flags.
                    retS = Hex(Arr(0))
                    retS = Right("00" & retS, 2)
                    retS = LocalData.ZHuanHuan(Mid(retS, 1, 1)) & LocalData.ZHuanHuan(Mid(retS, 2, 1))
                    i = 0
                    ' Characters 2 to 8 are each checked for "1", and each hit adds one message in
                    ' that fixed order. Character 1 is never tested.
                    If Mid(retS, 2, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "费率数超"
                        i = i + 1
                    End If
                    If Mid(retS, 3, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "日时段数超"
                        i = i + 1
                    End If
                    If Mid(retS, 4, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "年时区数超"
                        i = i + 1
                    End If
                    If Mid(retS, 5, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "通讯速率不能更改"
                        i = i + 1
                    End If
                    If Mid(retS, 6, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "密码错/未授权"
                        i = i + 1
                    End If
                    If Mid(retS, 7, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "无请求数据"
                        i = i + 1
                    End If
                    If Mid(retS, 8, 1) = "1" Then
                        ReDim Preserve ret(i)
                        ret(i) = "其他错误"
                        i = i + 1
                    End If

                End If
            End If
            Return ret
        Catch ex As Exception
            Return ret
        End Try
    End Function
    ''' <summary>
    ''' 读最大需量及其发生时间的数据处理函数
    ''' </summary>
    ''' <param name="TmpDataIn">读到的数据</param>
    ''' <returns>处理后的数据</returns>
    ''' <remarks></remarks>
    Public Function DJDataDeal(ByVal TmpDataIn As DataIn) As DataOut
        ' Decodes a data block into DataValue entries. Which layout is used depends on DI3 and DI1
        ' of the order rows: a timestamp, a list of 3-byte values looked up in BasicOrder, or
        ' 8-byte value-plus-time groups. Any exception returns Nothing.
        Dim i As Integer, j As Integer, m As Integer
        Dim TmpData As New DataOut
        Dim bytData() As Byte
        Dim dtOrder() As DataRow
        Dim Tmp As String
        Dim Len As Integer
        Dim NumTmp1 As Double
        Dim dr As DataRow
        Dim DJName As String
        Try
            dtOrder = TmpDataIn.OrderRow

            TmpData.Data = TmpDataIn.Data
            bytData = TmpDataIn.Data

            If dtOrder.Length > 0 Then

                For i = 0 To dtOrder.Length - 1
                    ' Every pass reads DI3 to DI0 from the first order row, so all passes take the
                    ' same branch. Only fields such as 数据长度 and 是否下挂 come from row i.
                    Dim DI3 As String = dtOrder(0).Item("DI3").ToString().Trim()
                    Dim DI2 As String = dtOrder(0).Item("DI2").ToString().Trim()
                    Dim DI1 As String = dtOrder(0).Item("DI1").ToString().Trim()
                    Dim DI0 As String = dtOrder(0).Item("DI0").ToString().Trim()
                    If Val("&H" & DI3) = 5 And Val("&H" & DI1) = 0 Then
                        ReDim Preserve TmpData.DataValue(i)

                        Len = dtOrder(i).Item("数据长度")
                        Tmp = ""
                        ' Formats the bytes from index Len - 1 down to 0, always from the start of
                        ' the data. Separators follow the index: "-" above 2, a space at 2, ":" at
                        ' 1. For example five bytes 05 04 03 02 01 give "01-02-03 04:05".
                        For m = Len - 1 To 0 Step -1
                            '使用 Val(Hex(数据))时 16#..  所以使用Right
                            '使用 Val(Hex(数据))时 16#..  特殊符号处理
                            If m <> 0 Then
                                If m > 2 Then
                                    Tmp = Tmp & Right("0" & Hex(bytData(m)), 2) & "-"
                                ElseIf m = 2 Then
                                    Tmp = Tmp & Right("0" & Hex(bytData(m)), 2) & " "
                                ElseIf m < 2 Then
                                    Tmp = Tmp & Right("0" & Hex(bytData(m)), 2) & ":"
                                End If
                            Else
                                Tmp = Tmp & Right("0" & Hex(bytData(m)), 2)
                            End If
                        Next
                        '小数位数
                        Len = dtOrder(i).Item("小数位数")

                        Dim dOut As New DataOut2
                        If Len <> 0 Then
                            ' A non-zero 小数位数 applies Val to this text, and Val stops at the first
                            ' "-".
                            dOut.DataValue = (Val(Tmp) / (10 ^ Len)).ToString     '进行小数位数调整，将多余的0去掉，并加入小数点
                        Else
                            dOut.DataValue = Tmp
                        End If

                        dOut.DataName = CStr(dtOrder(i).Item("数据项名称"))
                        dOut.OrderID = CStr(dtOrder(i).Item("命令序号"))
                        TmpData.DataValue(i) = dOut
                    ElseIf Val("&H" & DI1) = &H10 Then
                        '如果是上一屏 则不下挂
                        If dtOrder(i).Item("是否下挂") = False Then

                            Dim tmpWorkLogic As New WorkLogic
                            Dim tmpTable As DataTable
                            Dim tmpDataRow() As DataRow
                            Dim NumTmp As Double
                            ' Looks up every BasicOrder row with the same four DI parts and 是否下挂 =
                            ' 0, ordered by 命令序号. Each DI part has its single quotes doubled
                            ' before it is placed in the SQL text.
                            tmpTable = tmpWorkLogic.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim().Replace("'", "''") & "' and DI2='" & DI2.Trim().Replace("'", "''") & "' and DI1='" & DI1.Trim().Replace("'", "''") & "' and DI0='" & DI0.Trim().Replace("'", "''") & "' and 是否下挂=0 order by 命令序号")
                            tmpDataRow = tmpTable.Select()

                            ' DataValue is resized to the number of rows found, so one value is
                            ' produced per row.
                            ReDim Preserve TmpData.DataValue(tmpDataRow.Count - 1)

                            Dim Fenshu As Integer

                            Fenshu = 0

                            For Each dr In tmpDataRow

                                Try
                                    Dim tmpName As Single = dr.Item("命令序号")
                                    Dim tmpDataItemOut As String = dr.Item("数据项名称")
                                    NumTmp1 = 1

                                    If dr.Item("符号位") = True Then
                                        ' Each row reads the 3-byte group at 3 × Fenshu. The top
                                        ' byte carries the sign when 符号位 is set.
                                        If bytData(3 * Fenshu + 2) > 127 Then
                                            NumTmp1 = -1
                                            NumTmp = bytData(3 * Fenshu + 2) And 127
                                        Else
                                            NumTmp1 = 1
                                            NumTmp = bytData(3 * Fenshu + 2)
                                        End If
                                    Else
                                        NumTmp = bytData(3 * Fenshu + 2)
                                    End If

                                    ' The digits run from the high byte to the low byte, and four
                                    ' decimals are applied. For example bytes 00 50 12 give
                                    ' "125000", that is 12.5. With top byte &H92 the result is
                                    ' -12.5.
                                    Tmp = Right("0" & Hex(NumTmp), 2) & Right("0" & Hex(bytData(3 * Fenshu + 1)), 2) & Right("0" & Hex(bytData(3 * Fenshu + 0)), 2)
                                    Len = 4
                                    Dim dOut As New DataOut2
                                    If Len <> 0 Then
                                        dOut.DataValue = (NumTmp1 * Val(Tmp) / (10 ^ Len)).ToString
                                    Else
                                        dOut.DataValue = Tmp
                                    End If
                                    dOut.DataName = tmpDataItemOut
                                    dOut.OrderID = tmpName
                                    ' A failure inside one row is swallowed by the inner Catch,
                                    ' and Fenshu does not advance for that row.
                                    TmpData.DataValue(Fenshu) = New DataOut2()
                                    TmpData.DataValue(Fenshu) = dOut
                                    Fenshu = Fenshu + 1
                                Catch ex As Exception

                                End Try

                            Next
                        End If
                    ElseIf Val("&H" & DI1) >= 1 And Val("&H" & DI1) <= 8 Then
                        '如果是上一屏 则不下挂
                        If dtOrder(i).Item("是否下挂") = False Then
                            Dim tmpWorkLogic As New WorkLogic
                            Dim tmpTable As DataTable
                            Dim tmpDataRow() As DataRow
                            Dim NumTmp As Double
                            ' Same query and 3-byte decoding as the DI1 = &H10 branch, applied for
                            ' DI1 values 1 to 8.
                            tmpTable = tmpWorkLogic.DataQuery("select * from BasicOrder where DI3='" & DI3.Trim().Replace("'", "''") & "' and DI2='" & DI2.Trim().Replace("'", "''") & "' and DI1='" & DI1.Trim().Replace("'", "''") & "' and DI0='" & DI0.Trim().Replace("'", "''") & "' and 是否下挂=0 order by 命令序号")
                            tmpDataRow = tmpTable.Select()

                            ReDim Preserve TmpData.DataValue(tmpDataRow.Count - 1)
                            Dim Fenshu As Integer

                            Fenshu = 0

                            For Each dr In tmpDataRow

                                Try
                                    Dim tmpName As Single = dr.Item("命令序号")
                                    Dim tmpDataItemOut As String = dr.Item("数据项名称")
                                    NumTmp1 = 1

                                    If dr.Item("符号位") = True Then
                                        If bytData(3 * Fenshu + 2) > 127 Then
                                            NumTmp1 = -1
                                            NumTmp = bytData(3 * Fenshu + 2) And 127
                                        Else
                                            NumTmp1 = 1
                                            NumTmp = bytData(3 * Fenshu + 2)
                                        End If
                                    Else
                                        NumTmp = bytData(3 * Fenshu + 2)
                                    End If

                                    ' Same 3-byte, four-decimal conversion: high byte, middle
                                    ' byte, low byte.
                                    Tmp = Right("0" & Hex(NumTmp), 2) & Right("0" & Hex(bytData(3 * Fenshu + 1)), 2) & Right("0" & Hex(bytData(3 * Fenshu + 0)), 2)
                                    Len = 4
                                    Dim dOut As New DataOut2
                                    If Len <> 0 Then
                                        dOut.DataValue = (NumTmp1 * Val(Tmp) / (10 ^ Len)).ToString
                                    Else
                                        dOut.DataValue = Tmp
                                    End If
                                    dOut.DataName = tmpDataItemOut
                                    dOut.OrderID = tmpName
                                    TmpData.DataValue(Fenshu) = New DataOut2()
                                    TmpData.DataValue(Fenshu) = dOut
                                    Fenshu = Fenshu + 1
                                Catch ex As Exception

                                End Try

                            Next
                        End If
                    ElseIf Val("&H" & DI1) >= 9 And Val("&H" & DI1) <= 10 Then
                        Dim Fenshu As Integer
                        Dim NumTmp As Double
                        Dim DI1Val As Double
                        ' DI1 9 or 10 selects which name prefix is used. The data is read as
                        ' 8-byte groups: a 3-byte value at offsets 0 to 2 and a 5-byte time at
                        ' offsets 3 to 7. The first group is the total.
                        ReDim Preserve TmpData.DataValue(1)
                        DI1Val = Val("&H" & DI1)
                        If DI1Val = 9 Then
                            DJName = "正向有功"
                        ElseIf DI1Val = 10 Then
                            DJName = "反向有功"
                        End If
                        '处理总最大需量及其发生时间
                        NumTmp1 = 1
                        For Fenshu = 0 To 1
                            If Fenshu = 0 Then
                                If dtOrder(i).Item("符号位") = True Then
                                    If bytData(2) > 127 Then
                                        NumTmp1 = -1
                                        NumTmp = bytData(2) And 127
                                    Else
                                        NumTmp1 = 1
                                        NumTmp = bytData(2)
                                    End If
                                Else
                                    NumTmp = bytData(2)
                                End If

                                ' The total's value is built from bytes 2, 1 and 0 with four
                                ' decimals, in the same way as the 3-byte groups above.
                                Tmp = Right("0" & Hex(NumTmp), 2) & Right("0" & Hex(bytData(1)), 2) & Right("0" & Hex(bytData(0)), 2)
                                Len = 4
                                Dim dOut As New DataOut2
                                If Len <> 0 Then
                                    dOut.DataValue = (NumTmp1 * Val(Tmp) / (10 ^ Len)).ToString
                                Else
                                    dOut.DataValue = Tmp
                                End If
                                dOut.DataName = DJName & "总最大需量"
                                dOut.OrderID = ""
                                TmpData.DataValue(Fenshu) = dOut
                            ElseIf Fenshu = 1 Then
                                Tmp = ""
                                Len = 5
                                ' The total's time comes from bytes 7 down to 3. For example 05 04
                                ' 03 02 01 at offsets 3 to 7 give "01-02-03 04:05".
                                For m = Len - 1 To 0 Step -1
                                    If m <> 0 Then
                                        If m > 2 Then
                                            Tmp = Tmp & Right("0" & Hex(bytData(m + 3)), 2) & "-"
                                        ElseIf m = 2 Then
                                            Tmp = Tmp & Right("0" & Hex(bytData(m + 3)), 2) & " "
                                        ElseIf m < 2 Then
                                            Tmp = Tmp & Right("0" & Hex(bytData(m + 3)), 2) & ":"
                                        End If
                                    Else
                                        Tmp = Tmp & Right("0" & Hex(bytData(m + 3)), 2)
                                    End If
                                Next
                                Dim dOut As New DataOut2
                                dOut.DataValue = Tmp
                                dOut.DataName = DJName & "总最大需量发生时间"
                                dOut.OrderID = ""
                                TmpData.DataValue(Fenshu) = dOut
                            End If
                        Next

                        Dim Fenshunum As Integer
                        ' The group count is the byte count divided by 8. For example 40 bytes
                        ' give 5 groups: the total plus rates 1 to 4.
                        Fenshunum = bytData.Length() / 8
                        Dim TmpFS As Integer
                        TmpFS = Fenshunum - 1
                        If TmpFS <> 0 Then
                            ' Each group adds two entries. With TmpFS = 4 the array holds indexes
                            ' 0 to 9, and rate k uses indexes 2k and 2k + 1.
                            ReDim Preserve TmpData.DataValue(TmpFS * 2 + 1)
                            '处理1-5费率最大需量及其发生时间
                            For Fenshu = 1 To TmpFS

                                For j = 0 To 1
                                    If j = 0 Then

                                        NumTmp1 = 1

                                        If dtOrder(i).Item("符号位") = True Then
                                            If bytData(8 * Fenshu + 2) > 127 Then
                                                NumTmp1 = -1
                                                NumTmp = bytData(8 * Fenshu + 2) And 127
                                            Else
                                                NumTmp1 = 1
                                                NumTmp = bytData(8 * Fenshu + 2)
                                            End If
                                        Else
                                            NumTmp = bytData(8 * Fenshu + 2)
                                        End If

                                        ' Rate k's value starts at byte 8k, using the same byte
                                        ' order and four decimals as the total.
                                        Tmp = Right("0" & Hex(NumTmp), 2) & Right("0" & Hex(bytData(8 * Fenshu + 1)), 2) & Right("0" & Hex(bytData(8 * Fenshu + 0)), 2)
                                        Len = 4
                                        Dim dOut As New DataOut2
                                        If Len <> 0 Then
                                            dOut.DataValue = (NumTmp1 * Val(Tmp) / (10 ^ Len)).ToString
                                        Else
                                            dOut.DataValue = Tmp
                                        End If
                                        dOut.DataName = DJName & "费率" & Fenshu.ToString() & "最大需量"
                                        dOut.OrderID = ""
                                        TmpData.DataValue(Fenshu * 2 + j) = dOut
                                    ElseIf j = 1 Then
                                        Tmp = ""
                                        Len = 5
                                        For m = Len - 1 To 0 Step -1
                                            If m <> 0 Then
                                                If m > 2 Then
                                                    ' Rate k's time is read from bytes 8k + 7 down to 8k
                                                    ' + 3, with the same separators as the total's time.
                                                    Tmp = Tmp & Right("0" & Hex(bytData(8 * Fenshu + m + 3)), 2) & "-"
                                                ElseIf m = 2 Then
                                                    Tmp = Tmp & Right("0" & Hex(bytData(8 * Fenshu + m + 3)), 2) & " "
                                                ElseIf m < 2 Then
                                                    Tmp = Tmp & Right("0" & Hex(bytData(8 * Fenshu + m + 3)), 2) & ":"
                                                End If
                                            Else
                                                Tmp = Tmp & Right("0" & Hex(bytData(8 * Fenshu + m + 3)), 2)
                                            End If
                                        Next
                                        Dim dOut As New DataOut2
                                        dOut.DataValue = Tmp
                                        dOut.DataName = DJName & "费率" & Fenshu.ToString() & "最大需量发生时间"
                                        dOut.OrderID = ""
                                        TmpData.DataValue(Fenshu * 2 + j) = dOut
                                    End If
                                Next

                            Next
                        End If

                    End If
                Next
            End If
            Return TmpData

        Catch ex As Exception
            ' Any exception in the decoding returns Nothing instead of the partly filled result.
            Return Nothing
        End Try
    End Function
End Class
