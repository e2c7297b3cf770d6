''' <summary>
''' Builds request frames for a device on a serial bus and turns its replies into ModuleValue
''' objects, following the Modbus RTU frame layout: address, function code, register fields, then a
''' two-byte check. SearchSingleCmd, ReadPara and ReadData build function-3 reads of different
''' register ranges. SetAddr and SetPara build function-16 writes whose values come from a
''' ModuleValue. Each builder fills a header, runs LocalData.CRC over it and appends the two check
''' bytes in swapped order. DealData is called afterwards with the raw reply and works out which
''' request it answers from the function code and the reply length alone, without knowing which
''' frame was sent.
''' </summary>
Public Class JMPD
    ''' <summary>
    ''' 查找模块
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()
        ' Read of 6 registers from register 0. The 12 data bytes make the reply 17 bytes long,
        ' which DealData recognises as Length - 11 = 6. Addr must be 0 to 255 to fit the first
        ' byte.
        Dim Temp(5) As Byte
        Dim str1 As String
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H0
        Temp(3) = &H0
        Temp(4) = &H0
        Temp(5) = &H6
        Dim BigRes As Long
        ' The CRC covers only the six header bytes, so it must be computed before the array is
        ' grown.
        BigRes = LocalData.CRC(Temp)
        ' Hex writes no leading zeros, so padding to four digits keeps both Substring calls valid.
        ' Right also discards any digits above the low 16 bits.
        str1 = Right("0000" & Hex(BigRes), 4)
        ' Example: a CRC of 0x1A2B gives "1A2B", so Lbi is 0x1A and Hbi is 0x2B. The frame then
        ' ends 2B 1A, low byte first, as Modbus RTU sends its check.
        Dim Lbi As Byte = CByte(Val("&H" & str1.Substring(0, 2)))
        Dim Hbi As Byte = CByte(Val("&H" & str1.Substring(2, 2)))
        ' ReDim Preserve keeps the six header bytes and adds the two slots for the check bytes.
        ReDim Preserve Temp(7)
        Temp(6) = Hbi
        Temp(7) = Lbi
        Return Temp
    End Function

    ''' <summary>
    ''' 设置地址
    ''' </summary>
    Public Function SetAddr(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Function-16 write of one register at address 0 with a byte count of 2. The register
        ' value is 0x00 followed by Mv.Addr. The frame goes to the current address Addr and
        ' carries the new one in Mv.Addr.
        Dim Temp(8) As Byte
        Dim str1 As String

        Temp(0) = Addr
        Temp(1) = &H10
        Temp(2) = &H0
        Temp(3) = &H0
        Temp(4) = &H0
        Temp(5) = &H1
        Temp(6) = &H2
        Temp(7) = &H0
        Temp(8) = Mv.Addr
        Dim BigRes As Long
        ' The check covers all nine bytes and is appended with the same byte swap as in
        ' SearchSingleCmd.
        BigRes = LocalData.CRC(Temp)
        str1 = Right("0000" & Hex(BigRes), 4)
        Dim Lbi As Byte = CByte(Val("&H" & str1.Substring(0, 2)))
        Dim Hbi As Byte = CByte(Val("&H" & str1.Substring(2, 2)))
        ReDim Preserve Temp(10)
        Temp(9) = Hbi
        Temp(10) = Lbi
        Return Temp
    End Function


    ''' <summary>
    ''' 读取参数
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer) As Byte()
        ' Reads 5 registers from register 0. The reply has 10 data bytes and is 15 bytes long,
        ' which DealData matches as Length - 11 = 4.
        Dim Temp(5) As Byte
        Dim str1 As String
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H0
        Temp(3) = &H0
        Temp(4) = &H0
        Temp(5) = &H5
        Dim BigRes As Long
        BigRes = LocalData.CRC(Temp)
        str1 = Right("0000" & Hex(BigRes), 4)
        Dim Lbi As Byte = CByte(Val("&H" & str1.Substring(0, 2)))
        Dim Hbi As Byte = CByte(Val("&H" & str1.Substring(2, 2)))
        ReDim Preserve Temp(7)
        Temp(6) = Hbi
        Temp(7) = Lbi
        Return Temp
    End Function

    ''' <summary>
    ''' 设置参数
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue) As Byte()
        ' Writes five registers from register 0 with a byte count of 10. Bytes 7–8 carry the
        ' address, 9–10 the first BtlIndex, 11–12 the first check code, 13–14 the second BtlIndex
        ' and 15–16 the second check code. Temp(11) and Temp(15) are never assigned and stay 0.
        Dim Temp(16) As Byte
        Dim str1, str2 As String
        str2 = ""
        Temp(0) = Addr
        Temp(1) = &H10
        Temp(2) = &H0
        Temp(3) = &H0
        Temp(4) = &H0
        Temp(5) = &H5
        Temp(6) = &HA
        Temp(7) = &H0
        Temp(8) = Mv.Addr
        Temp(9) = &H0
        ' The index is stored plus 2, and DealData subtracts 2 on the way back. For example,
        ' BtlIndex 1 is written as byte 3.
        Temp(10) = Mv.BtlIndex(0) + 2
        Select Case Mv.VerfyIndex(0)
            Case 0
                str2 = 10
            Case 1
                str2 = 20
            Case 2
                str2 = 40
        End Select
        Temp(12) = CByte("&H" & str2)
        Temp(13) = &H0
        Temp(14) = Mv.BtlIndex(1) + 2
        ' An index outside 0 to 2 here leaves str2 as set by the first block, so the second code
        ' repeats the first.
        Select Case Mv.VerfyIndex(1)
            Case 0
                str2 = 10
            Case 1
                str2 = 20
            Case 2
                str2 = 40
        End Select
        Temp(16) = CByte("&H" & str2)
        Dim BigRes As Long
        ' Check over all 17 bytes, appended low byte first as in the other builders.
        BigRes = LocalData.CRC(Temp)
        str1 = Right("0000" & Hex(BigRes), 4)
        Dim Lbi As Byte = CByte(Val("&H" & str1.Substring(0, 2)))
        Dim Hbi As Byte = CByte(Val("&H" & str1.Substring(2, 2)))
        ReDim Preserve Temp(18)
        Temp(17) = Hbi
        Temp(18) = Lbi
        Return Temp
    End Function

    ''' <summary>
    '''读取数据
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()
        ' Reads 3 registers starting at register 6. The reply carries 6 data bytes and is 11 bytes
        ' long, so DealData takes its Length - 11 = 0 branch and decodes switch channels.
        Dim Temp(5) As Byte
        Dim str1 As String
        Temp(0) = Addr
        Temp(1) = &H3
        Temp(2) = &H0
        Temp(3) = &H6
        Temp(4) = &H0
        Temp(5) = &H3
        Dim BigRes As Long
        BigRes = LocalData.CRC(Temp)
        str1 = Right("0000" & Hex(BigRes), 4)
        Dim Lbi As Byte = CByte(Val("&H" & str1.Substring(0, 2)))
        Dim Hbi As Byte = CByte(Val("&H" & str1.Substring(2, 2)))
        ReDim Preserve Temp(7)
        Temp(6) = Hbi
        Temp(7) = Lbi
        Return Temp
    End Function
    ''' <summary>
    ''' 解析串口返回的数据
    ''' </summary>
    Public Function DealData(ByVal Data() As Byte, ByVal U0 As Double, ByVal I0 As Double, ByVal Ubb As Double, ByVal Ibb As Double) As ModuleValue
        ' Returns Nothing when the check fails or the function code is neither 3 nor 16. Otherwise
        ' it returns Mv, whose DataType stays 0 when no inner case matches.
        Dim Mv As New ModuleValue
        Dim tmpHsh2 As New Dictionary(Of String, String)
        Dim tmpHsh As New Dictionary(Of String, String)
        ' Am stays 1. Because it is a Double, the products on the search and parameter branches
        ' are computed as Double values.
        Dim Am As Double = 1
        Dim Dc As Double = 0
        Dim tmpDc As Double = 0
        Dim a1 As Double = 0
        Dim Btl As String = ""
        Dim ArrBtl As New ArrayList
        Dim Rec As String = "" '接收位字符串
        Dim Param As String = ""
        Dim Verfy As String = ""
        Am = 1
        ' LocalData.JudgeCheck decides whether the frame is accepted at all; nothing is parsed
        ' before it passes.
        If LocalData.JudgeCheck(Data) Then
            If Data(1) = &H3 Then
                ' A function-3 reply is 5 + 2 × register count bytes long. 6 registers give 17
                ' (case 6), 5 give 15 (case 4) and 3 give 11 (case 0). Any other length matches no
                ' case and Mv comes back with DataType 0.
                Select Case Data.Length - 11
                    Case 6
                        Mv.DataType = CommandType.SearchData
                        Mv.ModType = "精密配电-开关量检测模块"
                        ' Data(3) and Data(4) hold register 0, and only its low byte is kept here.
                        Mv.Addr = Data(4)
                        ' Register 5 sits in Data(13) and Data(14). Its decimal value is padded to
                        ' four digits, so 102 becomes "0102" and Version becomes "V01.02". A value
                        ' above 9999 keeps only its last four digits.
                        Verfy = Right("0000" & Am * Data(13) * 256 + Data(14), 4)
                        Mv.Version = "V" & Left(Verfy, 2) & "." & Right(Verfy, 2)
                    Case 4
                        Mv.DataType = CommandType.ReadPara
                        ' Unlike the search branch, this branch takes register 0 as a full 16-bit
                        ' value.
                        Mv.Addr = Am * Data(3) * 256 + Data(4)
                        ' This undoes the +2 applied by SetPara. A byte below 2 gives a negative
                        ' index.
                        Mv.BtlIndex(0) = Data(6) - 2
                        ' The low byte of register 2 becomes two hex digits, and Select compares
                        ' that text with numbers. So 0x10 matches 10 (index 0), 0x20 matches 20
                        ' (index 1) and 0x40 matches 40 (index 2), reversing SetPara's mapping.
                        Btl = Right("00" & Hex(Data(8)), 2)
                        Select Case Btl
                            Case 10
                                Param = "n"
                                Mv.VerfyIndex(0) = 0
                            Case 20
                                Param = "o"
                                Mv.VerfyIndex(0) = 1
                            Case 40
                                Param = "e"
                                Mv.VerfyIndex(0) = 2
                        End Select
                        ' Registers 3 and 4 fill the second index pair with the same scheme as
                        ' registers 1 and 2.
                        Mv.BtlIndex(1) = Data(10) - 2
                        Btl = Right("00" & Hex(Data(12)), 2)
                        Select Case Btl
                            Case 10
                                Param = "n"
                                Mv.VerfyIndex(1) = 0
                            Case 20
                                Param = "o"
                                Mv.VerfyIndex(1) = 1
                            Case 40
                                Param = "e"
                                Mv.VerfyIndex(1) = 2
                        End Select
                    Case 0
                        Mv.DataType = CommandType.ReadKGL
                        ' The time is read once, so all 42 channel entries carry the same
                        ' timestamp.
                        Mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
                        ' Data(3) is the first data byte. Each of its two hex digits goes through
                        ' LocalData.ZHuanHuan, and the Mid calls below read characters 1 to 8 of
                        ' the result, so they depend on four characters per digit.
                        Rec = Right("00" & Hex(Data(3)), 2)
                        Btl = ""
                        For b = 0 To 1
                            Btl += LocalData.ZHuanHuan(Mid(Rec, b + 1, 1))
                        Next
                        ' Character 8 maps to channel 1 and character 1 to channel 8. "1" means
                        ' 有输入 and anything else 无输入. The stored value is the status, two commas,
                        ' then the timestamp.
                        Rec = Mid(Btl, 8, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        ' Each channel has a distinct key and the dictionary is new for every
                        ' call, so Add never meets a duplicate key.
                        tmpHsh2.Add("第1路开关量", Rec)
                        Rec = Mid(Btl, 7, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第2路开关量", Rec)
                        Rec = Mid(Btl, 6, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第3路开关量", Rec)
                        Rec = Mid(Btl, 5, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第4路开关量", Rec)
                        Rec = Mid(Btl, 4, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第5路开关量", Rec)
                        Rec = Mid(Btl, 3, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第6路开关量", Rec)
                        Rec = Mid(Btl, 2, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第7路开关量", Rec)
                        Rec = Mid(Btl, 1, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第8路开关量", Rec)

                        ' Data(4) gives channels 9 to 16, using the same character-to-channel
                        ' order.
                        Rec = Right("00" & Hex(Data(4)), 2)
                        Btl = ""
                        For b = 0 To 1
                            Btl += LocalData.ZHuanHuan(Mid(Rec, b + 1, 1))
                        Next
                        Rec = Mid(Btl, 8, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第9路开关量", Rec)
                        Rec = Mid(Btl, 7, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第10路开关量", Rec)
                        Rec = Mid(Btl, 6, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第11路开关量", Rec)
                        Rec = Mid(Btl, 5, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第12路开关量", Rec)
                        Rec = Mid(Btl, 4, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第13路开关量", Rec)
                        Rec = Mid(Btl, 3, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第14路开关量", Rec)
                        Rec = Mid(Btl, 2, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第15路开关量", Rec)
                        Rec = Mid(Btl, 1, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第16路开关量", Rec)

                        ' Data(5) gives channels 17 to 24.
                        Rec = Right("00" & Hex(Data(5)), 2)
                        Btl = ""
                        For b = 0 To 1
                            Btl += LocalData.ZHuanHuan(Mid(Rec, b + 1, 1))
                        Next
                        Rec = Mid(Btl, 8, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第17路开关量", Rec)
                        Rec = Mid(Btl, 7, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第18路开关量", Rec)
                        Rec = Mid(Btl, 6, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第19路开关量", Rec)
                        Rec = Mid(Btl, 5, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第20路开关量", Rec)
                        Rec = Mid(Btl, 4, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第21路开关量", Rec)
                        Rec = Mid(Btl, 3, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第22路开关量", Rec)
                        Rec = Mid(Btl, 2, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第23路开关量", Rec)
                        Rec = Mid(Btl, 1, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第24路开关量", Rec)

                        ' Data(6) gives channels 25 to 32.
                        Rec = Right("00" & Hex(Data(6)), 2)
                        Btl = ""
                        For b = 0 To 1
                            Btl += LocalData.ZHuanHuan(Mid(Rec, b + 1, 1))
                        Next
                        Rec = Mid(Btl, 8, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第25路开关量", Rec)
                        Rec = Mid(Btl, 7, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第26路开关量", Rec)
                        Rec = Mid(Btl, 6, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第27路开关量", Rec)
                        Rec = Mid(Btl, 5, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第28路开关量", Rec)
                        Rec = Mid(Btl, 4, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第29路开关量", Rec)
                        Rec = Mid(Btl, 3, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第30路开关量", Rec)
                        Rec = Mid(Btl, 2, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第31路开关量", Rec)
                        Rec = Mid(Btl, 1, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第32路开关量", Rec)

                        ' Data(7) gives channels 33 to 40.
                        Rec = Right("00" & Hex(Data(7)), 2)
                        Btl = ""
                        For b = 0 To 1
                            Btl += LocalData.ZHuanHuan(Mid(Rec, b + 1, 1))
                        Next
                        Rec = Mid(Btl, 8, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第33路开关量", Rec)
                        Rec = Mid(Btl, 7, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第34路开关量", Rec)
                        Rec = Mid(Btl, 6, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第35路开关量", Rec)
                        Rec = Mid(Btl, 5, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第36路开关量", Rec)
                        Rec = Mid(Btl, 4, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第37路开关量", Rec)
                        Rec = Mid(Btl, 3, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第38路开关量", Rec)
                        Rec = Mid(Btl, 2, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第39路开关量", Rec)
                        Rec = Mid(Btl, 1, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第40路开关量", Rec)

                        ' From Data(8), the last data byte, only characters 8 and 7 are used, for
                        ' channels 41 and 42.
                        Rec = Right("00" & Hex(Data(8)), 2)
                        Btl = ""
                        For b = 0 To 1
                            Btl += LocalData.ZHuanHuan(Mid(Rec, b + 1, 1))
                        Next
                        Rec = Mid(Btl, 8, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第41路开关量", Rec)
                        Rec = Mid(Btl, 7, 1)
                        If Rec = "1" Then
                            Rec = "有输入"
                        Else
                            Rec = "无输入"
                        End If
                        Rec = Rec + ",," + Mv.GatherTime
                        tmpHsh2.Add("第42路开关量", Rec)
                        ' Replaces the empty dictionary created by ModuleValue's initializer. Only
                        ' this branch fills ValueHsh.
                        Mv.ValueHsh = tmpHsh2
                End Select
            ElseIf Data(1) = &H10 Then
                ' The two bytes after the function code become four hex digits, for example 00 01
                ' gives "0001". Values other than the two cases leave DataType at 0. SetAddr and
                ' SetPara both write from register 0; the echoed count (1 or 5) tells them apart.
                Dim fn As String = Right("0" & Hex(Data(2)), 2) + Right("0" & Hex(Data(3)), 2)
                Select Case fn
                    Case "0000"
                        If Data(5) = 5 Then
                            Mv.DataType = CommandType.SetPara
                        Else
                            Mv.DataType = CommandType.SetAddr
                        End If
                    Case "0001"
                        Mv.DataType = CommandType.SetPara
                End Select
            Else
                ' Any other function code ends here, including replies whose code has the high bit
                ' set, such as 0x83.
                Return Nothing
            End If
        Else
            ' A frame rejected by JudgeCheck gives Nothing rather than a partly filled
            ' ModuleValue.
            Return Nothing
        End If
        Return Mv
    End Function

#Region "枚举集合"
    ''' <summary>
    ''' SearchData is 1, so the members run from 1 to 5. A DataType of 0 means DealData matched no
    ''' case.
    ''' </summary>
    Enum CommandType
        SearchData = 1 '查询数据类型
        SetAddr '设置地址
        ReadPara '读取参数
        SetPara '设置参数
        ''' <summary>
        ''' Set only for replies 11 bytes long, the size of the answer to ReadData.
        ''' </summary>
        ReadKGL '读取开关量
    End Enum
#End Region
#Region "模块实体"
    ''' <summary>
    ''' Carries both the settings SetAddr and SetPara send and the values DealData decodes from a
    ''' reply.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long '长度
        Public ModBtl As String
        Public ModSetting As String
        ''' <summary>
        ''' Read as the new address in SetAddr and SetPara, and written from the reply in DealData.
        ''' It must be 0 to 255 when placed in a frame byte.
        ''' </summary>
        Public Addr As Integer '地址
        Public U0 As Integer = 250 '电压变比
        Public I0 As Integer = 5 '电流变比
        Public Ubb As Integer = 1 '电压倍率
        Public Ibb As Integer = 1 '电流倍率
        Public Btl As String
        Public Verfy As String
        Public ModType As String = ""
        Public DataType As CommandType '命令类型
        ''' <summary>
        ''' Starts empty. After a ReadKGL reply it holds the keys "第1路开关量" to "第42路开关量".
        ''' </summary>
        Public ValueHsh As New Dictionary(Of String, String)    '开关量
        ''' <summary>
        ''' Set by DealData in yyyy-MM-dd HH:mm:ss form.
        ''' </summary>
        Public GatherTime As String '采集时间
        ''' <summary>
        ''' Both arrays have indexes 0 and 1, matching the two setting blocks in SetPara and
        ''' ReadPara. BtlIndex holds the register value minus 2, and VerfyIndex holds 0 to 2 for the
        ''' codes 0x10, 0x20 and 0x40.
        ''' </summary>
        Public BtlIndex(1) As Integer
        Public VerfyIndex(1) As Integer
        ''' <summary>
        ''' Filled as "V" plus two digits, a dot and two digits, from a search reply only.
        ''' </summary>
        Public Version As String

    End Class
#End Region
End Class
