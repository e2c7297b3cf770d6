' Holds program-wide state (serial port settings, logged-in user, meter frame values, a text copy
' of the last exchanged frames) and the helpers that build and check meter frames, convert values,
' and query the database. There are two frame families. The CJ188 builders produce a frame with an
' FE preamble, a 0x68 start byte, an address, an additive checksum modulo 256 and a 0x16 end byte,
' which JudgeCheck verifies. SendCommand_Read and SendCommand_Write produce register frames closed
' by the CRC-16 from CRC, sent low byte first, which JudgeCheckCRC verifies through CRC_part.
' AddArr fills BWa with the frames, and callers can pass that text to WriteLog as its BW argument;
' FindCode, findtype, PowerChk and WriteLog all share the one WorkLogic instance.
Imports System.IO.Ports

Module LocalData

    Public P_Btl As String '//电表比率，用在设置页面，标志当前的电表比例，
    Public P_Setting As String '//设置页面，标识当前的设置页面表面
    Public LogArrlist As ArrayList '日志暂存区
    ''' <summary>本程序的名称</summary>
    Public ModName As String

    ''' <summary>登录用户名</summary>
    Public UserName As String

    ''' <summary>登录用户名密码</summary>
    Public UserPwd As String

    ''' <summary>表类型，需要生成随机密码用</summary>
    Public ModType As String

    'type-密码
    Public xinghaoGB As String
    '流水号-密码
    Public SerGB As String
    'ISLY-密码
    Public ISLYGB As Boolean
    Public IsZX As Boolean
    Public AddrGB As String
    '65-密码
    Public Addr5 As Byte
    Public Addr6 As Byte
    Public FEGB As Integer
    Public IsGB As Boolean
    ''' <summary>生成随机密码，使用的SERNO</summary>
    Public Ser As Integer
    ''' <summary>记录所有的地址代码，自动生成，避免不同地址有没带序列号的情况（一个表不同段地址）</summary>
    Public AddrTable As DataTable

    ''' <summary>本段获取的表数据</summary>
    Public BWa As String
    ''' <summary>前置码的个数：CJ/T188-2494-16个；DL/T645-2007-4个</summary>
    Public OrderFENum As Integer


    '##############################################################
    '################################通讯用全局变量###########################
    '#############################################################
    ''' <summary>串口名字</summary>
    Public SerialPortHandle As New SerialPort
    ''' <summary>串口号</summary>
    Public COMID As String
    ''' <summary>串口速率</summary>
    Public ComBaundRate As Integer
    ''' <summary>串口数据位</summary>
    Public ComDataBits As Integer
    ''' <summary>检验位</summary>
    Public ComCheck As Parity
    ''' <summary>停止位</summary>
    Public ComStopBit As StopBits

    ''' <summary>用户编号，用于快速查询权限用</summary>
    Public UserID As String

    ''' <summary>用户真实姓名，用于：公司人员对于系统操作的管理用</summary>
    Public UserRealName As String

    ''' <summary>操作日志：数据层</summary>
    Private Logic As New WorkLogic

    ''' <summary>
    ''' 根据国标To的不同，组建天然气表的命令-目前54指令
    '''
    ''' </summary>
    ''' <param name="FECount"></param>
    ''' <param name="ModType">电表类型</param>
    ''' <param name="Addr">电表表号</param>
    ''' <param name="Addr0">低位</param>
    ''' <param name="Addr1">高位</param>
    ''' <param name="CTR">命令方向，从表返回的话，是1，修过密码的话，CTR=0</param>
    ''' <param name="Length">返回的数据长度，58命令下 从集中器发往表，这个都是0</param>
    ''' <param name="DI0">先是和表类型有关，同一个表，中途数据标识每次点击不会变，所以这个需要另外获取</param>
    ''' <param name="DI1">老版本2014年写的54H_0900，新版本_0944</param>
    '''  <param name="SER">明面上是850302HEX，这个规约是2.9</param>
    ''' <remarks></remarks>
    Public Function SendReadCommand_CJ188(
   ByVal FECount As Integer,
     ByVal ModType As String,
     ByVal Addr As String,
      ByVal Addr0 As Byte,
     ByVal Addr1 As Byte,
    ByVal CTR As String,
      ByVal Length As Long,
     ByVal DI0 As String,
     ByVal DI1 As String,
    ByVal Ser As String)

        ' The upper bound is 15 + FECount, so the array holds FECount preamble bytes and then 16
        ' frame bytes. With FECount = 4 it holds 20 bytes: 0x68 at index 4, the checksum at 18 and
        ' 0x16 at 19.
        Dim Hex12(15 + FECount) As Byte
        Dim i As Integer
        Dim CR As Double


        ' When FECount is 0 this loop does not run and the frame starts with 0x68 at index 0.
        For i = 0 To FECount - 1
            Hex12(i) = &HFE
        Next
        Hex12(0 + FECount) = &H68
        ' ModType, CTR, DI0 and DI1 are strings that VB converts implicitly to Byte, so each must
        ' hold a number from 0 to 255.
        Hex12(1 + FECount) = ModType
        ' Addr is read as 10 hex digits, and the pairs are taken from the end so the lowest byte
        ' is sent first. "1234567890" becomes 90 78 56 34 12, and Addr0 and Addr1 then complete
        ' the seven address bytes.
        Hex12(2 + FECount) = Val("&H" & Mid(Addr, 9, 2))
        Hex12(3 + FECount) = Val("&H" & Mid(Addr, 7, 2))
        Hex12(4 + FECount) = Val("&H" & Mid(Addr, 5, 2))
        Hex12(5 + FECount) = Val("&H" & Mid(Addr, 3, 2))
        Hex12(6 + FECount) = Val("&H" & Mid(Addr, 1, 2))
        Hex12(7 + FECount) = Addr0
        Hex12(8 + FECount) = Addr1
        Hex12(9 + FECount) = CTR
        Hex12(10 + FECount) = Length
        Hex12(11 + FECount) = DI0
        Hex12(12 + FECount) = DI1
        ' Val turns text that is not numeric into 0 here, while the write builder converts Ser
        ' directly.
        Hex12(13 + FECount) = Val(Ser)
        CR = 0
        ' The sum runs from the 0x68 byte through the Ser byte and leaves out the FE preamble. If
        ' those bytes add up to 0x2A3, the checksum byte is 0xA3.
        For i = 0 + FECount To 13 + FECount
            CR = CR + Hex12(i)
        Next
        CR = CR Mod 256
        Hex12(14 + FECount) = CR
        Hex12(15 + FECount) = &H16
        Return Hex12
    End Function

    ''' <summary>
    ''' 根据国标To的不同，组建燃气表写命令（校时和)
    '''
    ''' </summary>
    ''' <param name="FEC">对应字段ZQM-前置码数量-来自DPICD</param>
    ''' <param name="ModType">电表类型</param>
    ''' <param name="Addr">电表表号</param>
    ''' <param name="Addr0">地址低位</param>
    ''' <param name="Addr1">地址高位</param>
    ''' <param name="CTR">表方向-1需要修改密码，从出去一般是4</param>
    ''' <param name="SendData">数据域-密码为02.01.1A.(AA.AAA.AA)密码</param>
    ''' <param name="DI0">先是和表类型有关，同一个表，中途数据标识每次点击不会变，所以这个需要另外获取</param>
    ''' <param name="DI1">老版本2014年写的54H_0900，新版本_0944</param>
    ''' <remarks></remarks>
    Public Function SendWriteCommand_CJ188(
        ByVal FEC As Integer,
         ByVal ModType As String,
         ByVal Addr As String,
           ByVal Addr0 As Byte,
          ByVal Addr1 As Byte,
         ByVal CTR As String,
          ByVal Length As Long,
        ByVal SendData As Object,
         ByVal DI0 As String,
         ByVal DI1 As String,
         ByVal Ser As String)
        ' The array holds 17 + FEC + UBound(SendData) bytes: the preamble, 14 header bytes, every
        ' SendData element, the checksum and the end byte. With FEC = 2 and three data bytes, the
        ' data sits at indices 16 to 18, the checksum at 19 and 0x16 at 20. SendData must be a
        ' non-empty array.
        Dim Hex12(16 + FEC + UBound(SendData)) As Byte
        Dim i As Integer
        Dim CR As Double

        For i = 0 To FEC - 1
            Hex12(i) = &HFE
        Next
        Hex12(0 + FEC) = &H68
        Hex12(1 + FEC) = ModType
        Hex12(2 + FEC) = Val("&H" & Mid(Addr, 9, 2))
        Hex12(3 + FEC) = Val("&H" & Mid(Addr, 7, 2))
        Hex12(4 + FEC) = Val("&H" & Mid(Addr, 5, 2))
        Hex12(5 + FEC) = Val("&H" & Mid(Addr, 3, 2))
        Hex12(6 + FEC) = Val("&H" & Mid(Addr, 1, 2))
        Hex12(7 + FEC) = Addr0
        Hex12(8 + FEC) = Addr1
        Hex12(9 + FEC) = CTR
        Hex12(10 + FEC) = Length
        Hex12(11 + FEC) = DI0
        Hex12(12 + FEC) = DI1
        Hex12(13 + FEC) = Ser
        For i = 14 + FEC To 14 + FEC + UBound(SendData)
            Hex12(i) = SendData(i - 14 - FEC)
        Next

        CR = 0
        ' Unlike the read frame, this checksum also covers every data byte after the Ser byte.
        For i = 0 + FEC To 14 + FEC + UBound(SendData)
            CR = CR + Hex12(i)
        Next
        CR = CR Mod 256
        Hex12(15 + FEC + UBound(SendData)) = CR
        Hex12(16 + FEC + UBound(SendData)) = &H16
        Return Hex12
    End Function



    ''' <summary>
    ''' 获取通用代码-用于和服务器或手机交互，保证通用的情况下，减少代码量，以前不通表都有自己的代码，现在都是使用同一套
    ''' </summary>
    ''' <param name="Type">用表类型来获取</param>
    ''' <returns>返回通用的代码</returns>
    ''' <remarks></remarks>
    Public Function FindCode(ByVal Type As String) As String
        '//表类型转代码
        Dim sqlq As String = "select * from Basic_HeatType where 表类型='" & Type.Trim.Replace("'", "''") & "'"
        ' Quotes in the type are doubled before they go into the SQL text. Only the first matching
        ' row is used, and an empty string means no type matched.
        Dim TypeT As DataTable = Logic.DataQuery(sqlq)
        If TypeT.Rows.Count > 0 Then
            Return TypeT.Rows(0).Item("表类型代码").ToString.Trim
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' 获取通用代码
    ''' </summary>
    ''' <param name="code">手机不传中文名字，传过来的是表类型代码，所以需要转换</param>
    ''' <returns>返回类型名字</returns>
    ''' <remarks></remarks>
    Public Function findtype(ByVal code As String) As String
        '//表类型转代码
        Dim sqlq As String = "select * from Basic_HeatType where 表类型代码='" & code.Trim.Replace("'", "''") & "'"
        ' This is the reverse of FindCode: a code comes in and its type name goes out, with ""
        ' when no row matches.
        Dim TypeT As DataTable = Logic.DataQuery(sqlq)
        If TypeT.Rows.Count > 0 Then
            Return TypeT.Rows(0).Item("表类型").ToString.Trim
        Else
            Return ""
        End If


    End Function


    ''' <summary>
    ''' Builds an 8-byte request: address, function code, start register, register count and CRC.
    ''' HexStartJcq must be 4 hex digits, with the first pair as the high byte. For NumJcq = 10, Hex
    ''' gives "A", padding gives "000A" and the bytes are 00 0A. Counts above FFFF keep only their
    ''' last four hex digits.
    ''' </summary>
    Public Function SendCommand_Read(ByVal Address As Integer, ByVal GNM As Integer, ByVal HexStartJcq As String, ByVal NumJcq As Long)
        '发送命令
        Dim NumString As String
        Dim Num9(5) As Byte
        Dim CRC16 As Long
        Num9(0) = Address '&H8
        Num9(1) = GNM  '&H3
        Num9(2) = Val("&H" & Left(HexStartJcq, 2) & "&")
        Num9(3) = Val("&H" & Right(HexStartJcq, 2) & "&")
        NumString = Right("000" & Hex(NumJcq), 4)
        Num9(4) = Val("&H" & Left(NumString, 2) & "&")
        Num9(5) = Val("&H" & Right(NumString, 2) & "&")
        ' The CRC is computed over the six bytes already set. ReDim Preserve then grows the array
        ' to 8 while keeping them, and the CRC goes in low byte first.
        CRC16 = CRC(Num9)
        ReDim Preserve Num9(7)
        Num9(6) = CRC16 Mod 256
        Num9(7) = Int(CRC16 / 256)
        Return Num9
    End Function

    Public Function SendCommand_Write(ByVal Address As Integer, ByVal GNM As Integer, ByVal HexStartJcq As String, ByVal NumJcq As Long, ByVal Data As Object)
        '发送命令
        Dim NumString As String
        ' Before the CRC the array holds 7 + 2·NumJcq bytes: six header bytes, a byte count, and
        ' two data bytes per register. With NumJcq = 2 that is 11 bytes, and it becomes 13 once
        ' the CRC is added at indices 11 and 12.
        Dim Num9(5 + (NumJcq * 2) + 1) As Byte
        Dim CRC16 As Long
        Dim i As Integer
        Dim C As Object = Data
        Num9(0) = Address '&H8
        Num9(1) = GNM  '&H3
        Num9(2) = Val("&H" & Left(HexStartJcq, 2) & "&")
        Num9(3) = Val("&H" & Right(HexStartJcq, 2) & "&")
        NumString = Right("000" & Hex(NumJcq), 4)
        Num9(4) = Val("&H" & Left(NumString, 2) & "&")
        Num9(5) = Val("&H" & Right(NumString, 2) & "&")
        ' This byte count must fit in a Byte, so NumJcq can be at most 127. Data must also hold at
        ' least 2·NumJcq elements.
        Num9(6) = NumJcq * 2
        For i = 0 To (NumJcq * 2 - 1)
            Num9(i + 7) = C(i)
        Next
        CRC16 = CRC(Num9)
        ReDim Preserve Num9(7 + (NumJcq * 2) + 1)
        Num9((7 + (NumJcq * 2))) = CRC16 Mod 256
        Num9((8 + (NumJcq * 2))) = Int(CRC16 / 256)
        Return Num9
    End Function

    ''' <summary>
    ''' 标准的CRC16计算_仅计算整个数组的CRC-16当EXCEL里面算完，赋值回来，可能第3是17，但是实际给485参考CRC应该第3是11，所以需要用下面CRC_Part
    ''' </summary>
    ''' <param name="Brr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CRC(ByVal Brr() As Byte) As Long
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ReturnCRC As Long
        ' Each byte is XORed into the low bits of a register that starts at FFFF, followed by
        ' eight right shifts, where Int(x/2) acts as the shift. Whenever the bit shifted out is 1,
        ' the register is XORed with A001. This is the CRC-16 used by Modbus RTU, and it covers
        ' the whole array, so it must run before the CRC bytes are appended.
        ReturnCRC = &HFFFF
        For i = 0 To UBound(Brr)
            ReturnCRC = ReturnCRC Xor (Brr(i))
            j = 1
            Do
                k = ReturnCRC Mod 2
                ReturnCRC = Int(ReturnCRC / 2)
                If k = 1 Then ReturnCRC = ReturnCRC Xor &HA001
                j = j + 1
            Loop Until j > 8
        Next
        CRC = ReturnCRC Mod 65536
    End Function


    ''' <summary>
    ''' 8位byte转换成16进制。无上限
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Qhex8(ByVal Data As Double) As String
        ' Splits a non-negative number into 8 bytes, most significant first, with two hex digits
        ' per byte, giving 16 characters. For example, 300 gives "000000000000012C". Values of
        ' 256^8 or more push a digit above 255 and overflow the Byte.
        Dim j As Integer
        Dim YZ(7) As Byte
        If Data <> 0 Then
            Dim YZ8 As Double = 256
            Dim Str1 As String
            For j = 7 To 0 Step -1
                YZ(j) = Int(Data / (YZ8 ^ j))
                Data = Data - YZ(j) * (YZ8 ^ j)
                Str1 = Str1 & Right("00" & Hex(YZ(j)), 2)
            Next j
            Return Str1
        Else
            Return "0000000000000000"
        End If
    End Function


    ''' <summary>
    ''' 计算CRC校验返回值-验证收到的尾部字符用
    ''' </summary>
    ''' <param name="Brr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CRC_part(ByVal Brr() As Byte) As Long
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim ReturnCRC As Long
        ReturnCRC = &HFFFF
        ' Same algorithm as CRC, but it stops before the last two bytes. This lets it compute the
        ' CRC of a received frame without the CRC the frame carries.
        For i = 0 To UBound(Brr) - 2
            ReturnCRC = ReturnCRC Xor (Brr(i))
            j = 1
            Do
                k = ReturnCRC Mod 2
                ReturnCRC = Int(ReturnCRC / 2)
                If k = 1 Then ReturnCRC = ReturnCRC Xor &HA001
                j = j + 1
            Loop Until j > 8
        Next
        CRC_part = ReturnCRC Mod 65536
    End Function

    Public Function ZHuanHuan(ByVal s As String) As String
        ' Converts one uppercase hex digit to its 4-bit binary text. Any other input, including a
        ' lowercase letter, matches no case and returns Nothing.
        Select Case s
            Case "0"
                Return "0000"
            Case "1"
                Return "0001"
            Case "2"
                Return "0010"
            Case "3"
                Return "0011"
            Case "4"
                Return "0100"
            Case "5"
                Return "0101"
            Case "6"
                Return "0110"
            Case "7"
                Return "0111"
            Case "8"
                Return "1000"
            Case "9"
                Return "1001"
            Case "A"
                Return "1010"
            Case "B"
                Return "1011"
            Case "C"
                Return "1100"
            Case "D"
                Return "1101"
            Case "E"
                Return "1110"
            Case "F"
                Return "1111"
        End Select

    End Function

    Public Function BCDtoHEX(ByVal s As String) As String
        ' The inverse of ZHuanHuan: 4 bits of text become one hex digit, and any other input
        ' returns Nothing.
        Select Case s
            Case "0000"
                Return "0"
            Case "0001"
                Return "1"
            Case "0010"
                Return "2"
            Case "0011"
                Return "3"
            Case "0100"
                Return "4"
            Case "0101"
                Return "5"
            Case "0110"
                Return "6"
            Case "0111"
                Return "7"
            Case "1000"
                Return "8"
            Case "1001"
                Return "9"
            Case "1010"
                Return "A"
            Case "1011"
                Return "B"
            Case "1100"
                Return "C"
            Case "1101"
                Return "D"
            Case "1110"
                Return "E"
            Case "1111"
                Return "F"
        End Select
    End Function

    ''' <summary>
    ''' 补码
    ''' </summary>
    ''' <param name="A0"></param>
    ''' <param name="A1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BM(ByVal A0 As Byte, ByVal A1 As Byte) As Double
        ' Reads A0 as the high byte and A1 as the low byte of a 16-bit two's-complement value.
        ' When the top bit is set, every bit is inverted and the result is -(inverted + 1). For
        ' example, A0 = FF and A1 = FE invert to 0001, which gives -2. Otherwise the result is
        ' A0·256 + A1, so 01 2C gives 300.
        Dim J As Integer
        Dim Fu As Double = 1
        Dim STR1 As String
        Dim STR2 As String = ""
        STR1 = Right("0" & Hex(A0), 2) & Right("0" & Hex(A1), 2)
        For J = 1 To 4
            STR2 = STR2 & ZHuanHuan(Mid(STR1, J, 1))
        Next
        If Mid(STR2, 1, 1) <> "0" Then
            Dim STR3 As String = ""
            For J = 1 To 16
                Dim StrBit As String = ""
                ' The one-character string is compared with the number 1 through an implicit
                ' conversion.
                If Mid(STR2, J, 1) = 1 Then StrBit = "0" Else StrBit = "1"
                STR3 = STR3 & StrBit
            Next
            Dim Str5 As String = ""
            For J = 1 To 16 Step 4
                Dim STR4 As String = ""
                STR4 = BCDtoHEX(Mid(STR3, J, 4))
                Str5 = Str5 & STR4
            Next
            Str5 = Right("0000" & Str5, 4)
            Dim str6 As Byte
            Dim Str7 As Byte
            str6 = Microsoft.VisualBasic.Val("&H" & Mid(Str5, 1, 2) & "&")
            Str7 = Microsoft.VisualBasic.Val("&H" & Mid(Str5, 3, 2) & "&")
            Return -1 * (Fu * str6 * 256 + Str7 + 1)
        Else
            Return A0 * 256 + A1
        End If
    End Function

    Public Function FBM(ByVal DATAval As Double) As Double
        Dim a0 As Byte
        Dim A1 As Byte
        Dim J As Integer
        Dim Fu As Double = 1
        Dim STR1 As String

        ' Builds the unsigned 16-bit two's-complement pattern of -DATAval, so it takes the
        ' magnitude of a negative number and undoes BM's negative branch. For DATAval = 2,
        ' subtracting 1 gives 0001, inverting the low 15 bits and forcing the top bit gives FFFE,
        ' and the result is 65534. DATAval must be at least 1, because 0 gives a Mod result of -1,
        ' which cannot be stored in a Byte.
        DATAval = DATAval - 1
        a0 = DATAval \ 256
        A1 = DATAval Mod 256

        Dim STR2 As String = ""
        Dim STR3 As String = ""
        Dim Str4 As String = ""
        Dim str5 As String = ""
        STR1 = Right("0" & Hex(a0), 2) & Right("0" & Hex(A1), 2)
        For J = 1 To 4
            STR2 = STR2 & ZHuanHuan(Mid(STR1, J, 1))
        Next
        STR3 = "1"
        For J = 2 To 16
            Str4 = ""
            If Mid(STR2, J, 1) = 1 Then Str4 = "0" Else Str4 = "1"
            STR3 = STR3 & Str4
        Next

        str5 = ""
        For J = 1 To 16 Step 4
            Str4 = ""
            Str4 = BCDtoHEX(Mid(STR3, J, 4))
            str5 = str5 & Str4
        Next
        str5 = Right("0000" & str5, 4)
        Dim str6 As Byte
        Dim Str7 As Byte
        str6 = Microsoft.VisualBasic.Val("&H" & Mid(str5, 1, 2) & "&")
        Str7 = Microsoft.VisualBasic.Val("&H" & Mid(str5, 3, 2) & "&")
        Return Fu * str6 * 256 + Str7
    End Function

    ''' <summary>
    ''' 6位byte转换成16进制
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Qhex(ByVal Data As Double) As String
        ' A 6-byte version of Qhex8 that returns 12 hex characters, so 300 gives "00000000012C".
        ' Index 6 of YZ is never written, and zero needs no special case because the loop already
        ' yields all zeros.
        Dim j As Integer
        Dim YZ(6) As Byte
        Dim YZ8 As Double = 256
        Dim Str1 As String
        For j = 5 To 0 Step -1
            YZ(j) = Int(Data / (YZ8 ^ j))
            Data = Data - YZ(j) * (YZ8 ^ j)
            Str1 = Str1 & Right("00" & Hex(YZ(j)), 2)
        Next j
        Return Str1
    End Function

    Public Function JudgeCheck(ByRef Arr() As Byte) As Boolean
        Dim j As Integer
        Dim i As Double = 0
        Dim U1 As Long
        JudgeCheck = False
        ' U1 is the frame length. Bytes 0 through U1-3 are summed modulo 256 and compared with the
        ' second-to-last byte. The sum starts at index 0, so a frame built like the CJ188 builders
        ' must have its FE preamble removed before this check. Frames of 3 bytes or fewer are
        ' rejected.
        U1 = UBound(Arr) + 1
        If U1 > 3 Then
            For j = 0 To U1 - 3
                i = i + Arr(j)
            Next
            i = i Mod 256
            If i = Arr(U1 - 2) Then JudgeCheck = True Else JudgeCheck = False
        Else
            JudgeCheck = False
        End If
    End Function
    ''' <summary>
    ''' CRC算法判断
    ''' </summary>
    ''' <param name="Arr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JudgeCheckCRC(ByRef Arr() As Byte) As Boolean
        JudgeCheckCRC = False
        Dim U1 As Long
        Dim i As Long
        U1 = UBound(Arr) + 1
        If U1 > 3 Then
            ' The last two bytes must equal the CRC of the rest of the frame, low byte first,
            ' which is the order the senders append them in.
            i = CRC_part(Arr)
            If Arr(U1 - 2) = i Mod 256 And Arr(U1 - 1) = Int(i / 256) Then JudgeCheckCRC = True Else JudgeCheckCRC = False
        Else
            JudgeCheckCRC = False
        End If
    End Function






    Public Function IsLeapYear(ByVal Year As Integer) As Boolean
        ' A multiple of 100 is a leap year only if it is also a multiple of 400, so 300 is not a
        ' leap year and 400 is; any other year must be a multiple of 4. The False cases have no
        ' assignment and rely on the function's default value.
        If Year Mod 100 = 0 Then
            If Year Mod 400 = 0 Then
                IsLeapYear = True
            Else
            End If
        Else
            If Year Mod 4 = 0 Then
                IsLeapYear = True
            Else
            End If
        End If
    End Function

    Public Function JudgeDw(ByVal DwCode As Integer) As String
        'A10 DW
        Dim Return1 As String = ""
        ' Maps a unit code to its unit text. A code not listed here returns an empty string.
        Select Case DwCode
            Case 2
                Return1 = "Wh"
            Case 5
                Return1 = "kWh"
            Case 8
                Return1 = "MWh"
            Case 10
                Return1 = "MWh×100"
            Case 1
                Return1 = "J"
            Case 11
                Return1 = "kJ"
            Case 14
                Return1 = "MJ"
            Case 17
                Return1 = "GJ"
            Case 19
                Return1 = "GJ×100"
            Case 20
                Return1 = "W"
            Case 23
                Return1 = "kW"
            Case 26
                Return1 = "MW"
            Case 41
                Return1 = "L"
            Case 44
                Return1 = "m3"
            Case 50
                Return1 = "L/h"
            Case 53
                Return1 = "m3/h"
        End Select
        Return Return1
    End Function


    ''' <summary>
    ''' 单行文本框显示
    ''' </summary>
    ''' <param name="AddData"></param>
    ''' <param name="IsTx"></param>
    ''' <remarks></remarks>
    Public Sub AddArr(ByRef AddData() As Byte, ByVal IsTx As Boolean)
        ' BWa is cleared when a sent frame is logged, so a received frame is appended after it.
        If IsTx = True Then BWa = ""
        Dim i As Long
        Dim S As String = ""
        Try
            ' An empty array has an upper bound of -1 and exits here without logging anything. Any
            ' exception, for example from a Nothing array, is caught and ignored.
            Dim SL As Long = UBound(AddData)
            If SL < 0 Then Exit Sub
            For i = 0 To UBound(AddData)
                ' Each byte is written as two hex digits followed by a space, so bytes 0x68 and
                ' 0x0A give "68 0A ".
                S = S & Right("0" & Hex(AddData(i)), 2) & " "
            Next i

            If IsTx = True Then
                ' Sent and received frames are both appended to the message window with the
                ' current time. BWa keeps the last sent frame followed by every reply received
                ' since then.
                FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "TX:" & S & Now & vbCrLf
                BWa = "TX:" & S & ";"
            Else
                FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & S & Now & vbCrLf
                BWa = BWa & "RX:" & S & "  "
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 根据登录账号的ID，获取对应权限的具体功能的权限用于点击按钮后按钮的可用和停用
    ''' </summary>
    ''' <param name="FunctionName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PowerChk(ByVal FunctionName As String) As Boolean
        ' The "admin" user passes every check without any database lookup.
        If UserName = "admin" Then

            Return True
        End If

        Dim rsFun, rsPow As DataTable
        Dim FunctionID As String = ""
        ' Two lookups are needed: the first turns the function name into a FunctionID, and the
        ' second looks for a UserFunction row that pairs it with the module's UserID. UserID must
        ' already be set, because .Trim is called on it.
        Dim SQLFun As String = "select * from Function where FunctionName='" & FunctionName.Trim.Replace("'", "''") & "'"

        rsFun = Logic.DataQuery(SQLFun)
        If rsFun.Rows.Count > 0 Then

            FunctionID = rsFun.Rows(0).Item("FunctionID").ToString.Trim
        End If
        If FunctionID.Trim <> "" Then
            Dim SQLPow As String = "select * from UserFunction where FunctionID='" & FunctionID.Trim.Replace("'", "''") & "' and UserID='" & UserID.Trim.Replace("'", "''") & "'"
            rsPow = Logic.DataQuery(SQLPow)
            If rsPow.Rows.Count > 0 Then

                ' True is returned only when both rows exist. Every other path reaches End
                ' Function and returns the Boolean default, False.
                Return True
            Else

            End If
        Else

        End If
    End Function

    ''' <summary>记录操作日记</summary>
    ''' <param name="Addr"></param>
    ''' <param name="NR"></param>
    ''' <param name="BW"></param>
    ''' <remarks></remarks>
    Public Sub WriteLog(ByVal Addr As String, ByVal NR As String, ByVal BW As String)
        ' The condition 1=0 returns no rows but still yields the table's columns, so NewRow below
        ' has the right schema.
        Dim sql As String = "select * from OperateLog where 1=0 "
        Dim dt As DataTable = Logic.GetDataTable(sql)
        Dim r As DataRow = dt.NewRow
        ' The ID is the time to the millisecond, so two operations logged within one second keep
        ' IDs of their own.
        r.Item("ID") = Now.ToString("yyyyMMddHHmmssfff")
        r.Item("表号") = Addr
        r.Item("操作内容") = NR.Trim()

        ''realname
        r.Item("操作人员") = UserRealName
        r.Item("操作时间") = Now
        r.Item("报文数据备份") = BW
        dt.Rows.Add(r)
        ' Logic.Add receives the table holding only the new row and persists it.
        Logic.Add(dt)

    End Sub


End Module
