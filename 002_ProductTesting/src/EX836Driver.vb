' Builds Modbus RTU request frames for a metering module and decodes its replies into ModuleValue
' objects. Each Read, Set and Clear method fills a fixed byte layout: device address, function
' code, start register high and low byte, register count or flag bytes, and, for writes, the data.
' It then returns what AddCrc gives for that buffer. DealData takes a reply, runs
' LocalData.JudgeCheck on it, and branches on the function code. For function 3 it also branches
' on reply length, and uses the command name the caller stored to tell apart replies of equal
' length, clearing that name afterwards. ModuleValue carries values both ways: the Set methods
' read one, DealData fills a new one, and the write offsets mirror the read offsets so decoded
' values can be written back.
Imports ProductTesting.LocalData
Public Class EX836Driver
	''' <summary>
	''' DealData stores one of these in ModuleValue.DataType to say which reply it decoded. No
	''' member has the value 0, so a DataType left at 0 means DealData matched no branch.
	''' </summary>
	Public Enum CommandTYpe
		SingleSearch = 1 '单点查询
		ReadBasicPara = 2 '读取基本参数
		ReadElecParaNormal = 3 '读取常规电能
		ReadElecParaOilEngine = 4 '读取油机电能
		ReadWarn = 5 '读取报警
		ReadSwitchStateInfo = 6 '读取开关量
		ClearWarnInfo = 7 '清除报警信息
		ReadModelBasicPara = 8 '读取模块基本参数
		SetModelBasicPara = 9 '设置模块基本参数
		ReadElecZx = 10 '读电能脉冲宽度
		SetELecZx = 11 '设置电能脉冲宽度
		ReadPwd = 12 '读取密码
		SetPwd = 13 '设置密码
		ClearNormalElec = 14 '清除常规电能
		ClearOilEngine = 15 '清除油机电能
		ReadRelay0 = 16 '读继电器0参数
		ReadRelay1 = 17 '读继电器1参数
		SetRelay0 = 18 '设置继电器0参数
		SetRelay1 = 19 '设置继电器1参数
		ReadUpperWarn = 20 '读上限报警
		ReadLowerWarn = 21 '读下限报警
		SetUpperWarn = 22 '设置上限
		SetLowerVarn = 23 '设下上限
		ReadSwitchStateOUT = 24 '读取开出量状态
		ReadSwitchStateIn = 25 '读开入量
		SetSwitchState = 26 '置开出状态
	End Enum

	''' <summary>
	''' 单点查询
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SingleSearch(Addr As Integer) As Byte()
		' Frame layout shared by the read methods: address, function 03, start register high and
		' low byte, register count high and low byte. Ten registers from 0 give a Modbus reply of
		' 5 + 2×10 = 25 bytes, which is the length DealData maps to SingleSearch.
		Dim buffer(5) As Byte
		' Assigning the Integer address to a Byte raises an OverflowException for values outside 0
		' to 255 under VB's default overflow checking. The same holds in every method here.
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H0
		buffer(4) = &H0
		buffer(5) = &HA

		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 读取基本参数
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns>设置之后的字节数组</returns>
	''' <remarks></remarks>
	Public Function ReadBasicPara(Addr As Integer) As Byte()
		' Requests 28 (&H1C) registers from &H40, so the reply is 5 + 56 = 61 bytes, which
		' DealData's length-61 branch decodes.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H40
		buffer(4) = &H0
		buffer(5) = &H1C

		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 读取 常规电能 读电能数据 
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadElecParaNormal(Addr As Integer) As Byte()
		' Requests 12 registers from &H0C, giving a 29-byte reply. That is the same length as the
		' oil-engine reply, so DealData separates the two by the stored command name.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &HC
		buffer(4) = &H0
		buffer(5) = &HC
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 读取油机电能
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadElecParaOilEngine(Addr As Integer)
		' Declared without an As clause, so callers receive the frame typed as Object. It requests
		' the same 12-register count as ReadElecParaNormal, starting at &H70.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H70
		buffer(4) = &H0
		buffer(5) = &HC
		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 读取报警
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadWarn(Addr As Byte) As Byte()

		' Requests 2 registers from &H64, giving a 9-byte reply. ReadSwitchStateInfo yields the
		' same length, so DealData picks the decoder by command name.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H64
		buffer(4) = &H0
		buffer(5) = &H2

		Return AddCrc(buffer)


	End Function

	''' <summary>
	''' 读取开关量
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadSwitchStateInfo(Addr As Integer) As Byte()
		' Requests 2 registers from &H6E. The 9-byte reply matches ReadWarn's length and is told
		' apart only by command name.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H6E
		buffer(4) = &H0
		buffer(5) = &H2
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 清除报警信息
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ClearWarnInfo(Addr As Integer) As Byte()
		' Function &H10 writes 2 registers from &H6C with a byte count of 4 and four zero bytes.
		' DealData recognises the echoed reply by the start register text "006C".
		Dim buffer(10) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H6C
		buffer(4) = &H0
		buffer(5) = &H2
		buffer(6) = &H4
		buffer(7) = &H0
		buffer(8) = &H0
		buffer(9) = &H0
		buffer(10) = &H0
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 读取模块基本参数
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadModelBasicPara(Addr As Integer) As Byte()
		' Requests 6 registers from 3, so the reply is 5 + 12 = 17 bytes, decoded by DealData's
		' length-17 branch.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H3
		buffer(4) = &H0
		buffer(5) = &H6

		Return AddCrc(buffer)


	End Function

	''' <summary>
	''' 修改或生成 设置模块的参数
	''' </summary>
	''' <param name="Addr"></param>
	''' <param name="mv"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetModelBasicPara(Addr As Integer, mv As ModuleValue) As Byte()
		' Writes the same 6 registers from 3 that ReadModelBasicPara reads; the byte count &HC
		' covers buffer(7) to buffer(18). buffer(7 + k) here holds the byte DealData reads at
		' Data(3 + k), so each field is written where it is read back from.
		Dim buffer(18) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H3
		buffer(4) = &H0
		buffer(5) = &H6
		buffer(6) = &HC
		' Parameter-block address, which DealData reads back from Data(3). The frame itself still
		' goes to Addr.
		buffer(7) = Val(mv.Addr)

		Dim TmpValue As String = ""
		' The high hex digit comes from two characters of Bin(ParityIndex) plus "00" passed
		' through BCDToHex. The low digit is the decimal text of BtlIndex + 3. For example,
		' BtlIndex 1 gives "4", DealData reads the low nibble 0100 back as 1, and the round trip
		' holds for BtlIndex 0 to 4 only.
		TmpValue = Right(Bin(mv.ParityIndex, ""), 2)
		TmpValue = TmpValue & "00"
		TmpValue = BCDToHex(TmpValue)
		TmpValue = TmpValue + Trim(Str(mv.BtlIndex + 3))
		buffer(8) = Val("&H" & TmpValue & "&")

		' High and low byte of the voltage ratio, for example 300 becomes 1 and 44. A ratio above
		' 65535 makes the high byte exceed 255, and the Byte assignment throws.
		buffer(9) = Val(mv.Ubb) \ 256
		buffer(10) = Val(mv.Ubb) Mod 256

		buffer(11) = Val(mv.Ibb) \ 256
		buffer(12) = Val(mv.Ibb) Mod 256

		' High byte of the direction register is always 0; only the low byte carries the phase
		' flags.
		buffer(13) = 0
		TmpValue = ""

		' The string grows as A first, then B and C prepended, then a leading "0", giving "0CBA"
		' with "0" for positive. For example, only B negative gives "0010". DealData reads
		' characters 4, 3 and 2 of the low hex digit of Data(10) as A, B and C.
		If mv.Is_I_Positive_A = True Then
			TmpValue = TmpValue & "0"
		Else
			TmpValue = TmpValue & "1"
		End If


		If mv.Is_I_Positive_B = True Then
			TmpValue = "0" & TmpValue
		Else
			TmpValue = "1" & TmpValue
		End If

		If mv.Is_I_Positive_C = True Then
			TmpValue = "0" & TmpValue
		Else
			TmpValue = "1" & TmpValue
		End If

		TmpValue = "0" & TmpValue
		TmpValue = BCDToHex(TmpValue)
		buffer(14) = Val("&H" & TmpValue & "&")
		' Sent as a single byte, so values above 255 throw. DealData reads this back from
		' Data(11).
		buffer(15) = Val(mv.BgLightTime)

		' Data byte 9 is always sent as 0; DealData does not read Data(12).
		buffer(16) = 0

		' Read back by DealData from Data(13).
		buffer(17) = Val(mv.XxTime)

		' Read back from Data(14), where only the value 1 counts as set.
		If mv.IsOilEngineCheck = True Then
			buffer(18) = 1
		Else
			buffer(18) = 0
		End If


		Return AddCrc(buffer)


	End Function

	''' <summary>
	''' 读电能脉冲宽度
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadElecZx(Addr As Integer) As Byte()
		' Requests one register from 9, so the reply is 7 bytes. DealData takes the two flags from
		' Data(3) and Data(4).
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H9
		buffer(4) = &H0
		buffer(5) = &H1
		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 设置电能脉冲宽度
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetELecZx(Addr As Integer, mv As ModuleValue) As Byte()
		' Function &H7A with two zero bytes, then one byte per flag, 1 when set. A reply with
		' function &H7A only sets DataType in DealData.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H7A
		buffer(2) = &H0
		buffer(3) = &H0
		If mv.Jbdcscbb = True Then
			buffer(4) = 1
		Else
			buffer(4) = 0
		End If

		If mv.Dncbb = True Then
			buffer(5) = 1
		Else
			buffer(5) = 0
		End If

		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 读取密码
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadPwd(Addr As Integer) As Byte()
		' Function &H7D for register 1, count 1. DealData takes the password from Data(6) and
		' Data(7) of the reply.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H7D
		buffer(2) = &H0
		buffer(3) = &H1
		buffer(4) = &H0
		buffer(5) = &H1
		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 修改密码  密码重置：设置地址为1，密码为8888
	''' </summary>
	''' <param name="Addr"></param>
	''' <param name="mv"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetPwd(Addr As Integer, mv As ModuleValue) As Byte()
		' Function &H7C has no byte-count byte: the two password bytes follow the register count
		' directly, making an 8-byte buffer.
		Dim buffer(7) As Byte
		buffer(0) = Addr
		buffer(1) = &H7C
		buffer(2) = &H0
		buffer(3) = &H1
		buffer(4) = &H0
		buffer(5) = &H1
		' The text password is split into high and low byte, for example 8888 becomes 34 and 184.
		' DealData's &H7D branch rebuilds 34×256 + 184.
		buffer(6) = Val(mv.pwd) \ 256
		buffer(7) = Val(mv.pwd) Mod 256
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 清除常规电能
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ClearNormalElec(Addr As Integer) As Byte()
		' Zeroes the same 12 registers ReadElecParaNormal reads. The byte count &H18 = 24 = 12 ×
		' 2, and the 31-byte buffer is 7 header bytes plus 24 zero data bytes.
		Dim buffer(30) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &HC
		buffer(4) = &H0
		buffer(5) = &HC
		buffer(6) = &H18
		For i As Integer = 0 To 24 - 1
			buffer(7 + i) = 0
		Next
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 清除油机电能
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ClearOilEngine(Addr As Integer) As Byte()
		' Same layout as ClearNormalElec, but starting at &H70, the register block
		' ReadElecParaOilEngine reads.
		Dim buffer(30) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H70
		buffer(4) = &H0
		buffer(5) = &HC
		buffer(6) = &H18
		For i As Integer = 0 To 24 - 1
			buffer(7 + i) = 0
		Next
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 读继电器0参数
	''' </summary>
	''' <param name="Addr"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadRelay0(Addr As Integer) As Byte()
		' Requests 3 registers from &H66, giving an 11-byte reply. ReadRelay1 gives the same
		' length, so the command name selects ReadRelay0 or ReadRelay1 in DealData.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H66
		buffer(4) = &H0
		buffer(5) = &H3
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 读继电器1参数
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadRelay1(Addr As Integer) As Byte()
		' Same as ReadRelay0 except the start register &H69, which SetRelay1 writes.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H69
		buffer(4) = &H0
		buffer(5) = &H3
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 设置 继电器 0 的参数
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <param name="mv">类</param>
	''' <returns>字节数组</returns>
	''' <remarks></remarks>
	Public Function SetRelay0(Addr As Integer, mv As ModuleValue) As Byte()
		' Writes 3 registers from &H66 with byte count 6. buffer(7) to buffer(12) mirror Data(3)
		' to Data(8) of the relay read reply.
		Dim buffer(12) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H66
		buffer(4) = &H0
		buffer(5) = &H3
		buffer(6) = &H6

		Dim tmpstr As String
		Dim tmphex As String
		tmpstr = ""
		tmphex = ""


		' Eight characters are built: ElecLevelType, "0", IsYxControlSn, then "00000". The left
		' and right four each pass through BCDToHex to form the two hex digits. DealData reads
		' characters 1 and 3 back as the same two flags.
		If mv.ElecLevelType = True Then
			tmpstr = "1"
		Else
			tmpstr = "0"
		End If

		tmpstr = tmpstr & "0"
		If mv.IsYxControlSn = False Then
			tmpstr = tmpstr & "0"
		Else
			tmpstr = tmpstr & "1"
		End If


		tmpstr = tmpstr & "00000"

		tmphex = BCDToHex(Left(tmpstr, 4)) & BCDToHex(Right(tmpstr, 4))
		buffer(7) = Val("&H" & tmphex & "&")

		tmpstr = "0"

		' Each pass appends the same seven flags, and only the first four and last four characters
		' are used afterwards. The byte is therefore "0", IsP, IsUA, IsUB followed by IsUC, IsIA,
		' IsIB, IsIC, the order DealData reads back from characters 2 to 8.
		For i As Integer = 0 To 6
			If mv.IsP = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsUA = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsUB = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsUC = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsIA = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsIB = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsIC = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If
		Next
		tmphex = BCDToHex(Left(tmpstr, 4)) & BCDToHex(Right(tmpstr, 4))
		buffer(8) = Val("&H" & tmphex & "&")

		' Single bytes, so values above 255 throw. DealData reads CfTimer from Data(5), and
		' FwTimer from Data(6), whose nonzero value also sets IsAutoReset.
		buffer(9) = Val(mv.CfTimer)

		buffer(10) = Val(mv.FwTimer)

		' Sent in tenths, for example 1.5 becomes 15, and DealData divides Data(7) by 10. Any
		' McTimer above 25.5 overflows the byte.
		buffer(11) = 10 * Val(mv.McTimer)

		' Last data byte is always sent as 0.
		buffer(12) = 0

		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 设置  继电器1
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <param name="mv"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetRelay1(Addr As Byte, mv As ModuleValue) As Byte()
		' Same byte layout and flag order as SetRelay0, aimed at register &H69. Addr is typed Byte
		' here, so out-of-range addresses fail at the call rather than at this line.
		Dim buffer(12) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H69
		buffer(4) = &H0
		buffer(5) = &H3
		buffer(6) = &H6

		Dim tmpstr As String
		Dim tmphex As String
		tmpstr = ""
		tmphex = ""


		If mv.ElecLevelType = True Then
			tmpstr = "1"
		Else
			tmpstr = "0"
		End If

		tmpstr = tmpstr & "0"
		If mv.IsYxControlSn = False Then
			tmpstr = tmpstr & "0"
		Else
			tmpstr = tmpstr & "1"
		End If


		tmpstr = tmpstr & "00000"

		tmphex = BCDToHex(Left(tmpstr, 4)) & BCDToHex(Right(tmpstr, 4))
		buffer(7) = Val("&H" & tmphex & "&")

		tmpstr = "0"

		For i As Integer = 0 To 6
			If mv.IsP = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsUA = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsUB = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsUC = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsIA = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsIB = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If

			If mv.IsIC = True Then
				tmpstr = tmpstr & "1"
			Else
				tmpstr = tmpstr & "0"
			End If
		Next
		tmphex = BCDToHex(Left(tmpstr, 4)) & BCDToHex(Right(tmpstr, 4))
		buffer(8) = Val("&H" & tmphex & "&")

		buffer(9) = Val(mv.CfTimer)

		buffer(10) = Val(mv.FwTimer)

		buffer(11) = 10 * Val(mv.McTimer)

		buffer(12) = 0

		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 读上限报警
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns>字节数组</returns>
	''' <remarks></remarks>
	Public Function ReadUpperWarn(Addr As Integer) As Byte()
		' Requests 7 registers from &H25, giving a 19-byte reply. ReadLowerWarn (&H31) has the
		' same length and is separated by command name.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H25
		buffer(4) = &H0
		buffer(5) = &H7
		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 读 下限
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadLowerWarn(Addr As Integer) As Byte()
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H3
		buffer(2) = &H0
		buffer(3) = &H31
		buffer(4) = &H0
		buffer(5) = &H7
		Return AddCrc(buffer)
	End Function

	''' <summary>
	''' 设置上限
	''' </summary>
	''' <param name="Addr"></param>
	''' <param name="mv"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetUpperWarn(Addr As Integer, mv As ModuleValue) As Byte()
		' Writes 7 registers from &H25 with 14 (&HE) data bytes. ArrUpper must hold at least 7
		' items or Item throws. Items 0 to 2 are scaled by U0, items 3 to 5 by I0, and item 6 by
		' I0 × U0 × 3, each in ten-thousandths of that rating.
		Dim buffer(20) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H25
		buffer(4) = &H0
		buffer(5) = &H7
		buffer(6) = &HE

		' bs is a Double 1, so every product starting with it is computed in Double.
		Dim bs As Double = 1
		Dim tmpv As Double
		For i As Integer = 0 To 2
			' For example, 275 with U0 250 gives 11000, sent as 42 and 248. A U0 of 0 yields
			' Infinity, and the Byte conversion throws.
			tmpv = bs * Val(mv.ArrUpper.Item(i)) * 10000 / mv.U0
			buffer(7 + i * 2) = tmpv \ 256
			buffer(8 + i * 2) = tmpv Mod 256
		Next

		For i As Integer = 3 To 5
			' For example, 6 with I0 5 gives 12000, sent as 46 and 224.
			tmpv = bs * Val(mv.ArrUpper.Item(i)) * 10000 / mv.I0
			buffer(7 + i * 2) = tmpv \ 256
			buffer(8 + i * 2) = tmpv Mod 256
		Next

		For i As Integer = 6 To 6
			' For example, 3750 with I0 5 and U0 250 gives 10000, sent as 39 and 16. DealData
			' multiplies by I0 × U0 × 3 to get back.
			tmpv = bs * Val(mv.ArrUpper.Item(i)) * 10000 / mv.I0 / mv.U0 / 3
			buffer(7 + i * 2) = tmpv \ 256
			buffer(8 + i * 2) = tmpv Mod 256
		Next

		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 设置下限
	''' </summary>
	''' <param name="Addr"></param>
	''' <param name="mv"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetLowerVarn(Addr As Integer, mv As ModuleValue) As Byte()
		' Same scaling and layout as SetUpperWarn, but it takes its values from ArrLower and
		' writes from register &H31.
		Dim buffer(20) As Byte
		buffer(0) = Addr
		buffer(1) = &H10
		buffer(2) = &H0
		buffer(3) = &H31
		buffer(4) = &H0
		buffer(5) = &H7
		buffer(6) = &HE

		Dim bs As Double = 1
		Dim tmpv As Double
		For i As Integer = 0 To 2
			tmpv = bs * Val(mv.ArrLower.Item(i)) * 10000 / mv.U0
			buffer(7 + i * 2) = tmpv \ 256
			buffer(8 + i * 2) = tmpv Mod 256
		Next

		For i As Integer = 3 To 5
			tmpv = bs * Val(mv.ArrLower.Item(i)) * 10000 / mv.I0
			buffer(7 + i * 2) = tmpv \ 256
			buffer(8 + i * 2) = tmpv Mod 256
		Next

		For i As Integer = 6 To 6
			tmpv = bs * Val(mv.ArrLower.Item(i)) * 10000 / mv.I0 / mv.U0 / 3
			buffer(7 + i * 2) = tmpv \ 256
			buffer(8 + i * 2) = tmpv Mod 256
		Next

		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 读开入开出状态HJ212
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <param name="GNM">功能码</param>
	''' <param name="SwitchNumber">开关量个数</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ReadSwitchState(Addr As Integer, GNM As Integer, SwitchNumber As Integer) As Byte()
		' The function code is taken from the caller, the start is always 0, and the count is
		' SwitchNumber. DealData decodes function 1 and 2 replies through DealReadSwitch.
		Dim buffer(5) As Byte

		buffer(0) = Addr
		buffer(1) = GNM
		buffer(2) = &H0
		buffer(3) = &H0
		buffer(4) = SwitchNumber \ 256
		buffer(5) = SwitchNumber Mod 256
		Return AddCrc(buffer)

	End Function

	''' <summary>
	''' 设置 开出状态
	''' </summary>
	''' <param name="Addr">设备地址</param>
	''' <param name="Index">位置</param>
	''' <param name="IsOn">是否打开</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetSwitchState(Addr As Integer, Index As Integer, IsOn As Boolean) As Byte()
		' Function 5 addresses one output by Index. It sends &HFF,&H00 to switch on and &H00,&H00
		' to switch off.
		Dim buffer(5) As Byte
		buffer(0) = Addr
		buffer(1) = &H5
		buffer(2) = Index \ 256
		buffer(3) = Index Mod 256

		If IsOn = True Then
			buffer(4) = &HFF
		Else
			buffer(4) = &H0
		End If
		buffer(5) = &H0
		Return AddCrc(buffer)


	End Function

	''' <summary>
	''' Returns Nothing when JudgeCheck rejects Data; otherwise it returns a new ModuleValue.
	''' Function 3 replies are told apart by total length, and equal lengths by the stored command
	''' name. Function &amp;H10 echoes are told apart by start register. U0, I0, Ubb, Ibb and the
	''' two flags are supplied by the caller for scaling measurement and energy replies; the
	''' alarm-limit branch uses the new object's own U0 and I0 instead.
	''' </summary>
	Public Function DealData(Data As Byte(), U0 As Double, I0 As Double, Ubb As Double, Ibb As Double, TmpJbdcscbb As Boolean, TmpDncbb As Boolean) As ModuleValue
		Dim mv As ModuleValue
		Dim DNArr As New ArrayList
		If LocalData.JudgeCheck(Data) = True Then
			mv = New ModuleValue
			' bs is a Double 1 placed first in the byte arithmetic, so expressions such as Data(3)
			' × 16777216 become Double instead of overflowing Integer.
			Dim bs As Double = 1
			Select Case Data(1)
				Case 1 '读开出量状态
					mv.DataType = CommandTYpe.ReadSwitchStateOUT
					mv.ArrSwitchState = DealReadSwitch(Data, 1)
				Case &H2  '开出状态查询 DI了
					mv.DataType = CommandTYpe.ReadSwitchStateIn
					mv.ArrSwitchState = DealReadSwitch(Data, 2)
				Case &H5 '控制开出量
					mv.DataType = CommandTYpe.SetSwitchState
				Case &H3
					' A Modbus reply to n registers is 5 + 2n bytes. So 7 means 1 register, 9
					' means 2, 11 means 3, 17 means 6, 19 means 7, 25 means 10, 29 means 12 and 61
					' means 28, matching the request counts above.
					Select Case Data.Length
						Case 7 '读电能数据
							mv.DataType = CommandTYpe.ReadElecZx
							If Data(3) = 1 Then
								mv.Jbdcscbb = True
							Else
								mv.Jbdcscbb = False
							End If

							If Data(4) = 1 Then
								mv.Dncbb = True
							Else
								mv.Dncbb = False
							End If

						Case 9 '读报警
							' ReadWarn and ReadSwitchStateInfo replies are both 9 bytes. If the
							' stored name matches neither branch, DataType stays 0.
							If CommandName = "读取上下限报警" Then
								mv.DataType = CommandTYpe.ReadWarn
								Dim Tmp1 As String = ""
								Dim Tmp2 As String = ""
								' The two hex digits of Data(4) each pass through ZHuanHuan and
								' are joined. Characters 2 to 8 go to indexes 0 to 6; the strings
								' "1" and "0" convert to True and False.
								Tmp1 = Right("00" & Hex(Data(4)), 2)
								Tmp1 = Mid(Tmp1, 1, 1)
								Tmp1 = ZHuanHuan(Tmp1)
								Tmp2 = Right("00" & Hex(Data(4)), 2)
								Tmp2 = Mid(Tmp2, 2, 1)
								Tmp2 = ZHuanHuan(Tmp2)
								Tmp1 = Tmp1 & Tmp2

								For i As Integer = 2 To 8 '报警顺序
									mv.ArrIsUpperWarn(i - 2) = Mid(Tmp1, i, 1)
								Next

								Tmp1 = Right("00" & Hex(Data(6)), 2)
								Tmp1 = Mid(Tmp1, 1, 1)
								Tmp1 = ZHuanHuan(Tmp1)
								Tmp2 = Right("00" & Hex(Data(6)), 2)
								Tmp2 = Mid(Tmp2, 2, 1)
								Tmp2 = ZHuanHuan(Tmp2)
								Tmp1 = Tmp1 & Tmp2

								For i As Integer = 2 To 8 '报警顺序
									mv.ArrIsLowerWarn(i - 2) = Mid(Tmp1, i, 1)
								Next
							ElseIf CommandName = "读取开关量" Then
								mv.DataType = CommandTYpe.ReadSwitchStateInfo
								Dim Tmp1 As String = ""
								Dim Tmp2 As String = ""
								Tmp1 = Right("00" & Hex(Data(4)), 2)
								Tmp1 = Mid(Tmp1, 1, 1)
								Tmp1 = ZHuanHuan(Tmp1)
								Tmp2 = Right("00" & Hex(Data(4)), 2)
								Tmp2 = Mid(Tmp2, 2, 1)
								Tmp2 = ZHuanHuan(Tmp2)
								Tmp1 = Tmp1 & Tmp2

								For i As Integer = 2 To 8 '开漏
									mv.ArrIsOnDO0(i - 2) = Mid(Tmp1, i, 1)
								Next

								Tmp1 = Right("00" & Hex(Data(6)), 2)
								Tmp1 = Mid(Tmp1, 1, 1)
								Tmp1 = ZHuanHuan(Tmp1)
								Tmp2 = Right("00" & Hex(Data(6)), 2)
								Tmp2 = Mid(Tmp2, 2, 1)
								Tmp2 = ZHuanHuan(Tmp2)
								Tmp1 = Tmp1 & Tmp2

								For i As Integer = 2 To 8 '开漏
									mv.ArrIsOnDO1(i - 2) = Mid(Tmp1, i, 1)
								Next

							End If
							' Cleared whatever branch ran, so a later reply is not matched against
							' this name.
							LocalData.CommandName = ""


						Case 11
							' The two relay replies have the same length, so only the stored name
							' selects DataType; the bytes are decoded either way.
							If LocalData.CommandName = "读取继电器0输出控制及延时值" Then
								mv.DataType = CommandTYpe.ReadRelay0
							ElseIf LocalData.CommandName = "读取继电器1输出控制及延时值" Then
								mv.DataType = CommandTYpe.ReadRelay1
							End If
							LocalData.CommandName = ""
							Dim tmpSg As String
							' Same character order SetRelay0 builds for buffer(7): character 1 is
							' ElecLevelType and character 3 is IsYxControlSn.
							tmpSg = Right("00" & Hex(Data(3)), 2)
							Dim tmpstr1 As String
							tmpstr1 = ZHuanHuan(Left(tmpSg, 1)) & ZHuanHuan(Right(tmpSg, 1))
							If Mid(tmpstr1, 1, 1) = "1" Then
								mv.ElecLevelType = True
							Else
								mv.ElecLevelType = False
							End If

							If Mid(tmpstr1, 3, 1) = "1" Then
								mv.IsYxControlSn = True
							Else
								mv.IsYxControlSn = False
							End If

							tmpSg = Right("00" & Hex(Data(4)), 2)
							tmpstr1 = ZHuanHuan(Left(tmpSg, 1)) & ZHuanHuan(Right(tmpSg, 1))
							' Characters 2 to 8 follow the order SetRelay0 writes into buffer(8).
							mv.IsP = IIf(Val(Mid(tmpstr1, 2, 1)) = 0, False, True)
							mv.IsUA = IIf(Val(Mid(tmpstr1, 3, 1)) = 0, False, True)
							mv.IsUB = IIf(Val(Mid(tmpstr1, 4, 1)) = 0, False, True)
							mv.IsUC = IIf(Val(Mid(tmpstr1, 5, 1)) = 0, False, True)
							mv.IsIA = IIf(Val(Mid(tmpstr1, 6, 1)) = 0, False, True)
							mv.IsIB = IIf(Val(Mid(tmpstr1, 7, 1)) = 0, False, True)
							mv.IsIC = IIf(Val(Mid(tmpstr1, 8, 1)) = 0, False, True)

							mv.CfTimer = Data(5)
							' FwTimer and IsAutoReset come from the same byte: a zero reset time
							' means no automatic reset.
							If Data(6) < 1 Then
								mv.IsAutoReset = False
							Else
								mv.IsAutoReset = True
							End If
							mv.FwTimer = Data(6)
							' McTimer is stored in tenths, for example 15 becomes 1.5.
							mv.McTimer = Data(7) / 10

						Case 19
							' Scaling here uses mv.U0 and mv.I0 of the new object, whose field
							' defaults are 250 and 5, not the U0 and I0 parameters. For example,
							' raw 11000 gives 1.1 × 250 = 275.
							If CommandName = "读取上限报警" Then
								mv.DataType = CommandTYpe.ReadUpperWarn

								For i As Integer = 0 To 2
									mv.ArrUpper.Add(bs * (bs * Data(3 + i * 2) * 256 + Data(4 + i * 2)) / 10000 * mv.U0)
								Next
								For i As Integer = 3 To 5
									mv.ArrUpper.Add(bs * (bs * Data(3 + i * 2) * 256 + Data(4 + i * 2)) / 10000 * mv.I0)
								Next
								' Bytes 15 and 16 hold the seventh register, scaled by I0 × U0 × 3
								' as SetUpperWarn divides it.
								mv.ArrUpper.Add(bs * (bs * Data(15) * 256 + Data(16)) / 10000 * mv.I0 * mv.U0 * 3)
							ElseIf LocalData.CommandName = "读取下限报警" Then

								mv.DataType = CommandTYpe.ReadLowerWarn
								For i As Integer = 0 To 2
									mv.ArrLower.Add(bs * (bs * Data(3 + i * 2) * 256 + Data(4 + i * 2)) / 10000 * mv.U0)
								Next
								For i As Integer = 3 To 5
									mv.ArrLower.Add(bs * (bs * Data(3 + i * 2) * 256 + Data(4 + i * 2)) / 10000 * mv.I0)
								Next

								mv.ArrLower.Add(bs * (bs * Data(15) * 256 + Data(16)) / 10000 * mv.I0 * mv.U0 * 3)
							End If
							LocalData.CommandName = ""


						Case 25
							mv.DataType = CommandTYpe.SingleSearch
							' The device address sits in the low byte of the fourth register.
							mv.Addr = Data(9)
							' Hex(Data(3)) is not padded, while Data(4) is padded to two digits.
							' For example, &HE8 and &H36 give "E836".
							Dim ModuleType As String = Trim(Hex(Data(3)) & Right("0" & Hex(Data(4)), 2))
							Select Case ModuleType
								Case "E836"
									mv.Sblx = "EX8-33-V"
								Case Else
									mv.Sblx = "*******"
							End Select
							' I0 arrives in tenths and is stored in an Integer field, so it is
							' rounded, for example raw 50 gives 5.
							mv.U0 = bs * Data(5) * 256 + Data(6)
							mv.I0 = (bs * Data(7) * 256 + Data(8)) / 10
							mv.Ubb = bs * Data(11) * 256 + Data(12)
							mv.Ibb = bs * Data(13) * 256 + Data(14)
							' Only the value 1 sets each flag, as in the length-7 branch.
							If Data(21) = 1 Then
								mv.Jbdcscbb = True
							Else
								mv.Jbdcscbb = False
							End If
							If Data(22) = 1 Then
								mv.Dncbb = True
							Else
								mv.Dncbb = False
							End If

						Case 61
							mv.DataType = CommandTYpe.ReadBasicPara
							' Stamped once so every entry in this reply carries the same time.
							mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
							Dim hsh As New Dictionary(Of String, String)
							Dim Un As Double = 0
							Dim [In] As Double = 0
							Dim BL As Double = 0
							' TmpJbdcscbb decides whether the Ubb and Ibb ratios enter the scale.
							' Without it, the secondary ratings U0 and I0 are used alone.
							If TmpJbdcscbb = True Then
								Un = bs * U0 * Ubb
								[In] = bs * I0 * Ibb
								BL = bs * U0 * Ubb * I0 * Ibb
							Else
								Un = bs * U0
								[In] = bs * I0
								BL = bs * U0 * I0
							End If


							Dim tmps As String = ""
							' Raw ten-thousandths of Un, for example raw 8800 with Un 250 gives
							' "220.000,V," followed by the time.
							tmps = Format(bs * (bs * Data(3) * 256 + Data(4)) * Un / 10000, "#0.000")
							tmps = tmps & ",V,"
							tmps = tmps & mv.GatherTime
							hsh.Add("A相电压", tmps)

							tmps = Format(bs * (bs * Data(5) * 256 + Data(6)) * Un / 10000, "#0.000")
							tmps = tmps & ",V,"
							tmps = tmps & mv.GatherTime
							hsh.Add("B相电压", tmps)

							tmps = Format(bs * (bs * Data(7) * 256 + Data(8)) * Un / 10000, "#0.000")
							tmps = tmps & ",V,"
							tmps = tmps & mv.GatherTime
							hsh.Add("C相电压", tmps)

							tmps = Format(bs * (bs * Data(9) * 256 + Data(10)) * Un / 10000, "#0.000")
							tmps = tmps & ",V,"
							tmps = tmps & mv.GatherTime
							hsh.Add("AB线电压", tmps)

							tmps = Format(bs * (bs * Data(11) * 256 + Data(12)) * Un / 10000, "#0.000")
							tmps = tmps & ",V,"
							tmps = tmps & mv.GatherTime
							hsh.Add("BC线电压", tmps)

							tmps = Format(bs * (bs * Data(13) * 256 + Data(14)) * Un / 10000, "#0.000")
							tmps = tmps & ",V,"
							tmps = tmps & mv.GatherTime
							hsh.Add("AC线电压", tmps)

							' Currents use In the same way, for example raw 10000 with In 5 gives
							' 5.000.
							tmps = Format(bs * (bs * Data(15) * 256 + Data(16)) * [In] / 10000, "#0.000")
							tmps = tmps & ",A,"
							tmps = tmps & mv.GatherTime
							hsh.Add("A相电流", tmps)

							tmps = Format(bs * (bs * Data(17) * 256 + Data(18)) * [In] / 10000, "#0.000")
							tmps = tmps & ",A,"
							tmps = tmps & mv.GatherTime
							hsh.Add("B相电流", tmps)

							tmps = Format(bs * (bs * Data(19) * 256 + Data(20)) * [In] / 10000, "#0.000")
							tmps = tmps & ",A,"
							tmps = tmps & mv.GatherTime
							hsh.Add("C相电流", tmps)

							' Total power is the value BM returns for the two bytes, times 3 × BL
							' / 10,000,000, giving kW.
							tmps = Format(bs * BM(Data(21), Data(22)) * 3 * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kW,"
							tmps = tmps & mv.GatherTime
							hsh.Add("有功功率", tmps)

							tmps = Format(bs * BM(Data(23), Data(24)) * 3 * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kvar,"
							tmps = tmps & mv.GatherTime
							hsh.Add("无功功率", tmps)

							' Apparent power is read as an unsigned 16-bit value. For example, raw
							' 10000 with BL 250 × 5 = 1250 gives 3.750 kVA.
							tmps = Format(bs * (bs * Data(25) * 256 + Data(26)) * 3 * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kVA,"
							tmps = tmps & mv.GatherTime
							hsh.Add("视在功率", tmps)

							' Power factor has no unit, hence the empty middle field in ",,".
							tmps = Format(bs * BM(Data(27), Data(28)) / 10000, "#0.000")
							tmps = tmps & ",,"
							tmps = tmps & mv.GatherTime
							hsh.Add("功率因数", tmps)

							' Frequency is in hundredths, for example raw 5000 gives 50.00 Hz.
							tmps = Format((bs * Data(29) * 256 + Data(30)) / 100, "0.00")
							tmps = tmps & ",Hz,"
							tmps = tmps & mv.GatherTime
							hsh.Add("频率", tmps)

							' Per-phase power omits the factor 3 used for the totals.
							tmps = Format(bs * BM(Data(31), Data(32)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kW,"
							tmps = tmps & mv.GatherTime
							hsh.Add("A相有功功率", tmps)

							tmps = Format(bs * BM(Data(33), Data(34)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kW,"
							tmps = tmps & mv.GatherTime
							hsh.Add("B相有功功率", tmps)

							tmps = Format(bs * BM(Data(35), Data(36)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kW,"
							tmps = tmps & mv.GatherTime
							hsh.Add("C相有功功率", tmps)

							tmps = Format(bs * BM(Data(37), Data(38)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kvar,"
							tmps = tmps & mv.GatherTime
							hsh.Add("A相无功功率", tmps)

							tmps = Format(bs * BM(Data(39), Data(40)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kvar,"
							tmps = tmps & mv.GatherTime
							hsh.Add("B相无功功率", tmps)

							tmps = Format(bs * BM(Data(41), Data(42)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kvar,"
							tmps = tmps & mv.GatherTime
							hsh.Add("C相无功功率", tmps)

							tmps = Format(bs * BM(Data(43), Data(44)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kVA,"
							tmps = tmps & mv.GatherTime
							hsh.Add("A相视在功率", tmps)

							tmps = Format(bs * BM(Data(45), Data(46)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kVA,"
							tmps = tmps & mv.GatherTime
							hsh.Add("B相视在功率", tmps)

							tmps = Format(bs * BM(Data(47), Data(48)) * BL / 10000 / 1000, "#0.000")
							tmps = tmps & ",kVA,"
							tmps = tmps & mv.GatherTime
							hsh.Add("C相视在功率", tmps)

							tmps = Format(bs * BM(Data(49), Data(50)) / 10000, "#0.000")
							tmps = tmps & ",,"
							tmps = tmps & mv.GatherTime
							hsh.Add("A相功率因数", tmps)

							tmps = Format(bs * BM(Data(51), Data(52)) / 10000, "#0.000")
							tmps = tmps & ",,"

							tmps = tmps & mv.GatherTime
							hsh.Add("B相功率因数", tmps)

							tmps = Format(bs * BM(Data(53), Data(54)) / 10000, "#0.000")
							tmps = tmps & ",,"
							tmps = tmps & mv.GatherTime
							hsh.Add("C相功率因数", tmps)

							' Unbalance is in ten-thousandths, shown as a percent, for example raw
							' 150 gives 1.5000%.
							tmps = Format(bs * (bs * Data(55) * 256 + Data(56)) / 10000 * 100, "#0.0000")
							tmps = tmps & ",%,"
							tmps = tmps & mv.GatherTime
							hsh.Add("电压不平衡度", tmps)

							tmps = Format(bs * (bs * Data(57) * 256 + Data(58)) / 10000 * 100, "#0.0000")

							tmps = tmps & ",%,"
							tmps = tmps & mv.GatherTime
							hsh.Add("电流不平衡度", tmps)
							' Replaces the dictionary created with the object; all keys are
							' distinct, so no Add throws.
							mv.ValueHsh = hsh

						Case 29
							' The name is cleared only when one of the two names matched here,
							' unlike the other length branches.
							If CommandName = "常规电能" Then
								mv.DataType = CommandTYpe.ReadElecParaNormal
								LocalData.CommandName = ""
								mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
								Dim hsh As New Dictionary(Of String, String)
								Dim tmpn As Double = 0
								Dim tmpstr As String = ""
								Dim BL As Double = 0
								' The energy scale BL is U0 × I0 / 10800000, multiplied by Ubb ×
								' Ibb when TmpDncbb is set. With 250 and 5, BL = 1/8640, so raw
								' 8640 gives 1.0000.
								If TmpDncbb = True Then
									BL = bs * U0 * I0 * Ubb * Ibb / 10800000
								Else
									BL = U0 * I0 / 10800000
								End If
								' Four bytes, most significant first, form one 32-bit count.
								' Without bs, 255 × 16777216 would exceed Integer.
								tmpn = bs * Data(3) * 16777216 + bs * Data(4) * 65536  '换算
								tmpn = tmpn + bs * Data(5) * 256 + bs * Data(6) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								' DNArr collects the six formatted numbers without unit or time,
								' in reply order.
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kWh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("常规正向有功总电能", tmpstr) '常规正向有功电能字段

								tmpn = bs * Data(7) * 16777216 + bs * Data(8) * 65536  '换算
								tmpn = tmpn + bs * Data(9) * 256 + bs * Data(10) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kWh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("常规反向有功总电能", tmpstr)

								tmpn = bs * Data(11) * 16777216 + bs * Data(12) * 65536  '换算
								tmpn = tmpn + bs * Data(13) * 256 + bs * Data(14) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kvarh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("常规正向无功总电能", tmpstr)

								tmpn = bs * Data(15) * 16777216 + bs * Data(16) * 65536  '换算
								tmpn = tmpn + bs * Data(17) * 256 + bs * Data(18) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kvarh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("常规反向无功总电能", tmpstr)

								tmpn = bs * Data(19) * 16777216 + bs * Data(20) * 65536  '换算
								tmpn = tmpn + bs * Data(21) * 256 + bs * Data(22) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kWh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("常规总有功电度", tmpstr)

								tmpn = bs * Data(23) * 16777216 + bs * Data(24) * 65536  '换算
								tmpn = tmpn + bs * Data(25) * 256 + bs * Data(26) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kvarh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("常规总无功电度", tmpstr)
								mv.DNArr = DNArr
								mv.ValueHsh = hsh
							ElseIf CommandName = "油机电能" Then
								' Same layout and scaling as the regular-energy branch, only keys
								' and DataType differ.
								mv.DataType = CommandTYpe.ReadElecParaOilEngine
								LocalData.CommandName = ""
								mv.GatherTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
								Dim hsh As New Dictionary(Of String, String)
								Dim tmpn As Double = 0
								Dim tmpstr As String = ""
								Dim BL As Double = 0
								If TmpDncbb = True Then
									BL = bs * U0 * I0 * Ubb * Ibb / 10800000
								Else
									BL = U0 * I0 / 10800000
								End If

								tmpn = bs * Data(3) * 16777216 + bs * Data(4) * 65536  '换算
								tmpn = tmpn + bs * Data(5) * 256 + bs * Data(6) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kWh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("油机正向有功总电能", tmpstr) '油机正向有功电能字段

								tmpn = bs * Data(7) * 16777216 + bs * Data(8) * 65536  '换算
								tmpn = tmpn + bs * Data(9) * 256 + bs * Data(10) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kWh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("油机反向有功总电能", tmpstr)

								tmpn = bs * Data(11) * 16777216 + bs * Data(12) * 65536  '换算
								tmpn = tmpn + bs * Data(13) * 256 + bs * Data(14) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kvarh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("油机正向无功总电能", tmpstr)

								tmpn = bs * Data(15) * 16777216 + bs * Data(16) * 65536  '换算
								tmpn = tmpn + bs * Data(17) * 256 + bs * Data(18) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kvarh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("油机反向无功总电能", tmpstr)

								tmpn = bs * Data(19) * 16777216 + bs * Data(20) * 65536  '换算
								tmpn = tmpn + bs * Data(21) * 256 + bs * Data(22) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kWh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("油机总有功电度", tmpstr)

								tmpn = bs * Data(23) * 16777216 + bs * Data(24) * 65536  '换算
								tmpn = tmpn + bs * Data(25) * 256 + bs * Data(26) '换算
								tmpn = bs * tmpn * BL
								tmpstr = Format(tmpn, "0.0000") '数据
								DNArr.Add(tmpstr)
								tmpstr = tmpstr & ",kvarh," '单位
								tmpstr = tmpstr & mv.GatherTime '完成时间
								hsh.Add("油机总无功电度", tmpstr)


								mv.DNArr = DNArr
								mv.ValueHsh = hsh
							End If
						Case 17
							mv.DataType = CommandTYpe.ReadModelBasicPara
							' Data(3 + k) here matches buffer(7 + k) in SetModelBasicPara.
							mv.Addr = Data(3)
							Dim TmpStr As String
							' The top two bits give the parity index and the low four bits the
							' baud code. Codes 0011 to 0111 map to BtlIndex 0 to 4; other codes
							' leave BtlIndex at 0.
							TmpStr = Right(Bin(Data(4), ""), 8)

							Select Case Left(TmpStr, 2)
								Case "00"
									mv.ParityIndex = 0
								Case "01"
									mv.ParityIndex = 1
								Case "10"
									mv.ParityIndex = 2
								Case "11"
									mv.ParityIndex = 3
							End Select

							Select Case Right(TmpStr, 4)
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

							' Ratios are read as unsigned 16-bit values.
							mv.Ubb = bs * Data(5) * 256 + Data(6)
							mv.Ibb = bs * Data(7) * 256 + Data(8)

							Dim TmpStr1 As String
							' Only the low hex digit of Data(10) holds the flags. Characters 4, 3
							' and 2 are A, B and C, and "0" means positive, as SetModelBasicPara
							' writes them.
							TmpStr1 = Right("0" & Hex(Data(10)), 1)
							TmpStr1 = ZHuanHuan(TmpStr1)
							If Mid(TmpStr1, 4, 1) = "0" Then
								mv.Is_I_Positive_A = True
							Else
								mv.Is_I_Positive_A = False
							End If


							If Mid(TmpStr1, 3, 1) = "0" Then
								mv.Is_I_Positive_B = True
							Else
								mv.Is_I_Positive_B = False
							End If


							If Mid(TmpStr1, 2, 1) = "0" Then
								mv.Is_I_Positive_C = True
							Else
								mv.Is_I_Positive_C = False
							End If

							mv.BgLightTime = Data(11)

							mv.XxTime = Data(13)

							If Data(14) = 1 Then
								mv.IsOilEngineCheck = True
							Else
								mv.IsOilEngineCheck = False
							End If

					End Select

				Case &H10
					' The echoed start register identifies which write succeeded. For example,
					' Data(2) = 0 and Data(3) = &H6C give "006C", meaning ClearWarnInfo.
					Dim tmpstr As String = Right("00" & Hex(Data(2)), 2) & Right("00" & Hex(Data(3)), 2)
					Select Case tmpstr
						Case "0003"
							mv.DataType = CommandTYpe.SetModelBasicPara
						Case "000C"
							mv.DataType = CommandTYpe.ClearNormalElec
						Case "0070"
							mv.DataType = CommandTYpe.ClearOilEngine
						Case "006C"
							mv.DataType = CommandTYpe.ClearWarnInfo
						Case "0066"
							mv.DataType = CommandTYpe.SetRelay0
						Case "0069"
							mv.DataType = CommandTYpe.SetRelay1
						Case "0025"
							mv.DataType = CommandTYpe.SetUpperWarn
						Case "0031"
							mv.DataType = CommandTYpe.SetLowerVarn
					End Select
				Case &H7A
					mv.DataType = CommandTYpe.SetELecZx
				Case &H7D
					mv.DataType = CommandTYpe.ReadPwd
					' The password is rebuilt from the last two data bytes, for example 34 and 184
					' give 8888.
					mv.pwd = bs * Data(6) * 256 + bs * Data(7)
				Case &H7C
					mv.DataType = CommandTYpe.SetPwd
			End Select
			' Unknown function codes, lengths or names return an object whose DataType is still 0.
			Return mv
		Else
			Return Nothing
		End If
	End Function

	''' <summary>
	''' Takes only Data(3): its two hex digits pass through ZHuanHuan, and the last num characters
	''' become 0 or 1 bytes.
	''' </summary>
	Private Function DealReadSwitch(Data As Byte(), gnm As Integer) As Byte()
		Dim num As Integer
		' Function 1 yields 2 states and function 2 yields 4. Any other code leaves num at 0, and
		' HH becomes an empty array.
		If gnm = 1 Then
			num = 2
		ElseIf gnm = 2 Then
			num = 4
		End If
		Dim Count As Integer = 6
		Dim tmpstr As String = ""
		Dim tmpstr1 As String = ""
		Dim HH(num - 1) As Byte
		Dim strlen As Long
		strlen = UBound(Data) + 1
		tmpstr = Right("0" & Hex(Data(3)), 2)
		tmpstr1 = ZHuanHuan(Left(tmpstr, 1)) & ZHuanHuan(Right(tmpstr, 1))
		strlen = Len(tmpstr1)
		' Reads from the end of the string, so HH(0) is the last character. For example, a result
		' ending "…0101" with num 2 gives HH = {1, 0}.
		For i = 0 To num - 1
			HH(i) = Val(Mid(tmpstr1, strlen - i, 1))
		Next
		Return HH
	End Function

	''' <summary>
	''' A new object is created per decoded reply. Only the fields for that reply type are filled;
	''' the rest keep the defaults below.
	''' </summary>
	Public Class ModuleValue

		Public DataType As CommandTYpe
		'--------------------------
		Public BtlIndex As Integer
		Public ParityIndex As Integer
		'--------------------------
		Public Sblx As String
		Public Addr As Integer
		''' <summary>
		''' SetUpperWarn, SetLowerVarn and DealData's limit branch scale by these, so the defaults
		''' 250 and 5 apply unless a caller sets them.
		''' </summary>
		Public U0 As Integer = 250 '二次额定电压
		Public I0 As Integer = 5   '二次额定电流
		Public Ubb As Integer = 1  '电压变比
		Public Ibb As Integer = 1  '电流变变比
		'-----------------------------------------------

		'-----------------------
		Public ValueHsh As New Dictionary(Of String, String)   '单点查询
		Public GatherTime As String '数据采集时间
		'---------------------------------------------------------
		'-------------------基本参数--------------------------------
		Public IsOilEngineCheck As Boolean = False '仍显示油机检测
		Public XxTime As Double '隐显时间
		Public BgLightTime As Double '背光时间
		Public Is_I_Positive_A As Boolean = True  '测量方向（相序）"正" "负"
		Public Is_I_Positive_B As Boolean = True  '测量方向（相序）"正" "负"
		Public Is_I_Positive_C As Boolean = True  '测量方向（相序）"正" "负"
		'-----------------------------------------------------------

		'-------------读取开出量状态 读取开入状态-----------------------


		Public SwitchStateArr As Byte()
		'-------------------------------------------------------------------
		'---------------------------------------设置电能脉冲宽度----------
		Public Jbdcscbb As Boolean
		Public Dncbb As Boolean
		'--------------------------------------------------------------
		'--------------------------------读取密码----------------------

		Public pwd As String
		'---------------------------------------------------------------
		'-----------------------读取继电器0输出---------------------------
		Public CfTimer As Double
		Public FwTimer As Double
		''' <summary>
		''' DealData sets this True when the reset-time byte is nonzero.
		''' </summary>
		Public IsAutoReset As Boolean = False
		Public McTimer As Double
		Public ElecLevelType As Boolean = False 'True 电平 False 脉冲
		Public IsYxControlSn As Boolean = False '是有信控制输出
		Public IsP As Boolean = False
		Public IsUA As Boolean = False
		Public IsUB As Boolean = False
		Public IsUC As Boolean = False
		Public IsIA As Boolean = False
		Public IsIB As Boolean = False
		Public IsIC As Boolean = False
		'-------------------------------------------------
		'-------------------------读上下限-----------------------------
		Public ArrUpper As New ArrayList
		Public ArrLower As New ArrayList
		''' <summary>
		''' Seven entries, filled by DealData from characters 2 to 8 of the decoded byte.
		''' </summary>
		Public ArrIsUpperWarn(6) As Boolean
		Public ArrIsLowerWarn(6) As Boolean
		Public ArrIsOnDO0(6) As Boolean
		Public ArrIsOnDO1(6) As Boolean
		Public ArrSwitchState As Byte()
		''' <summary>
		''' Holds the six formatted energy numbers from one energy reply.
		''' </summary>
		Public DNArr As New ArrayList

	End Class

End Class
