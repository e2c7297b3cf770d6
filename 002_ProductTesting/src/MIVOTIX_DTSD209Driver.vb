' Builds the request frames the driver sends to a device at a given bus address, each returned as
' a byte array ready to transmit. Every builder follows one sequence: fill a header of address,
' function code, big-endian start register and big-endian register count, hand the bytes so far to
' LocalData.CRC, and append the checksum as two bytes. Read builders use function code 3 and a
' six-byte header. The two write builders, SetDevType and SetPara, use function code &H10, a byte
' count and register data taken from a ModuleValue, and target the same register blocks that
' ReadDevType and ReadPara fetch. The builders share no state, so they can be called in any order.
Partial Public Class MIVOTIX_DTSD209Driver


    ''' <summary>
    ''' Reads six registers from register 0; the frame is eight bytes: address, 3, start high, start
    ''' low, count high, count low, then two checksum bytes.
    ''' </summary>
    Public Function SearchSingleCmd(ByVal Addr As Integer) As Byte()

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        ' Addr is narrowed from Integer to Byte, so a value above 255 or below 0 raises an
        ' overflow error instead of wrapping.
        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &H0
        CmdStr(4) = &H0
        CmdStr(5) = &H6

        Dim CRC As Long
        ' The checksum covers only the six header bytes, which is why it is computed before the
        ' array grows to eight.
        CRC = LocalData.CRC(CmdStr)
        ' Pads the hex text to at least four digits and keeps the last four, so a CRC of &H5
        ' becomes "0005" and only the low 16 bits of a larger value survive.
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte

        ' LowByte receives the first two hex digits, the upper byte of the value; for a CRC of
        ' &H1A2B, LowByte is &H1A and HighByte is &H2B.
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ' ReDim Preserve keeps the header and adds two slots; with the assignments below the frame
        ' ends 2B 1A, putting the lower byte of the CRC value first.
        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr

    End Function

    ''' <summary>
    ''' Same layout as SearchSingleCmd, asking for 25 (&amp;H19) registers starting at &amp;H0040;
    ''' among these read builders only the start and count bytes differ.
    ''' </summary>
    Public Function ReadData(ByVal Addr As Integer) As Byte()

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &H40
        CmdStr(4) = &H0
        CmdStr(5) = &H19

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 13 (&amp;H0D) registers from &amp;H0230, the same block SetDevType writes, so a
    ''' read-back can check a write.
    ''' </summary>
    Public Function ReadDevType(ByVal Addr As Integer) As Byte()

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H2
        CmdStr(3) = &H30
        CmdStr(4) = &H0
        CmdStr(5) = &HD

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Builds a write frame for 13 registers at &amp;H0230; byte 6 is the byte count 26 (&amp;H1A),
    ''' followed by 26 data bytes at indices 7 to 32, two per register, high byte first. It has no
    ''' As clause, so the array is returned typed as Object.
    ''' </summary>
    Public Function SetDevType(ByVal Addr As Integer, ByVal Mv As ModuleValue)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ' 33 slots: seven header bytes plus 26 data bytes; slots not assigned below stay zero, so
        ' the high byte of every register is sent as zero.
        ReDim CmdStr(32)

        CmdStr(0) = Addr
        CmdStr(1) = &H10
        CmdStr(2) = &H2
        CmdStr(3) = &H30
        CmdStr(4) = &H0
        CmdStr(5) = &HD
        CmdStr(6) = &H1A
        CmdStr(7) = 0
        ' Each of the nine intdevTppe values lands in the low byte of one register: index 8 is
        ' register offset 0, index 10 offset 1, index 14 offset 3, and so on to index 32 at offset
        ' 12, leaving offsets 2, 5, 8 and 11 at zero. Each value must fit in a byte.
        CmdStr(8) = Mv.intdevTppe(0)

        CmdStr(10) = Mv.intdevTppe(1)

        CmdStr(14) = Mv.intdevTppe(2)

        CmdStr(16) = Mv.intdevTppe(3)

        CmdStr(20) = Mv.intdevTppe(4)

        CmdStr(22) = Mv.intdevTppe(5)

        CmdStr(26) = Mv.intdevTppe(6)

        CmdStr(28) = Mv.intdevTppe(7)

        CmdStr(32) = Mv.intdevTppe(8)

        Dim CRC As Long
        ' Here the checksum spans all 33 bytes, header and data, before the frame grows to 35.
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(34)
        CmdStr(33) = HighByte
        CmdStr(34) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 99 (&amp;H63) registers from &amp;H0100; like the other builders without an As clause
    ''' it returns the array as Object.
    ''' </summary>
    Public Function ReadXB1(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H1
        CmdStr(3) = &H0
        CmdStr(4) = &H0
        CmdStr(5) = &H63

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 102 (&amp;H66) registers from &amp;H0163, the register just past the block read by
    ''' ReadXB1 (&amp;H0100 + 99).
    ''' </summary>
    Public Function ReadXB2(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H1
        CmdStr(3) = &H63
        CmdStr(4) = &H0
        CmdStr(5) = &H66

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 14 (&amp;H0E) registers from &amp;H000C.
    ''' </summary>
    Public Function ReadElec(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &HC
        CmdStr(4) = &H0
        CmdStr(5) = &HE

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads the single register &amp;H0009.
    ''' </summary>
    Public Function ReadLostNum(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &H9
        CmdStr(4) = &H0
        CmdStr(5) = &H1

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 34 (&amp;H22) registers from &amp;H0200.
    ''' </summary>
    Public Function ReadSJ(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H2
        CmdStr(3) = &H0
        CmdStr(4) = &H0
        CmdStr(5) = &H22

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function


    ''' <summary>
    ''' Reads 54 (&amp;H36) registers from a start register chosen by record number: TmpNum 1 maps
    ''' to &amp;H1000, TmpNum 3 to &amp;H1002.
    ''' </summary>
    Public Function ReadHistory(ByVal Addr As Integer, ByVal TmpNum As Integer)
        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        Dim Temp As Single
        ' Temp is a Single, so Hex rounds it to a whole number; a TmpNum of 0 or below gives a
        ' start under &H1000, and a sum above &HFFFF keeps only its last four hex digits.
        Temp = &H1000 + (TmpNum - 1)

        CrcStr = Right("0000" & Hex(Temp), 4)
        Dim LowByte As Byte
        Dim HighByte As Byte
        ' Here the first two hex digits are the upper byte and go to slot 2, keeping the start
        ' register high byte first: &H1002 yields slot 2 = &H10 and slot 3 = &H02.
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))


        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = LowByte
        CmdStr(3) = HighByte
        CmdStr(4) = &H0
        CmdStr(5) = &H36

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte2 As Byte
        Dim HighByte2 As Byte
        LowByte2 = Val("&H" & CrcStr.Substring(0, 2))
        HighByte2 = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte2
        CmdStr(7) = LowByte2

        Return CmdStr
    End Function

    ''' <summary>
    ''' Generalises ReadHistory: the start register is TmpStartAddr + TmpNum - 1 and the count is
    ''' TmpNum2; TmpStartAddr &amp;H2000, TmpNum 5 and TmpNum2 8 give the header Addr 03 20 04 00
    ''' 08.
    ''' </summary>
    Public Function ReadHistory_DayDJ(ByVal Addr As Integer, ByVal TmpStartAddr As Integer, ByVal TmpNum As Integer, ByVal TmpNum2 As Integer)
        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        Dim Temp As Single
        Temp = TmpStartAddr + (TmpNum - 1)

        CrcStr = Right("0000" & Hex(Temp), 4)
        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))


        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = LowByte
        CmdStr(3) = HighByte
        CmdStr(4) = &H0
        ' TmpNum2 fills only the low count byte, so it must lie between 0 and 255.
        CmdStr(5) = TmpNum2

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte2 As Byte
        Dim HighByte2 As Byte
        LowByte2 = Val("&H" & CrcStr.Substring(0, 2))
        HighByte2 = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte2
        CmdStr(7) = LowByte2

        Return CmdStr
    End Function

    ''' <summary>
    ''' Same scheme with base &amp;H1500 and 126 (&amp;H7E) registers per record; TmpNum 1 reads
    ''' from &amp;H1500.
    ''' </summary>
    Public Function ReadHistory_XB(ByVal Addr As Integer, ByVal TmpNum As Integer)
        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        Dim Temp As Single
        Temp = &H1500 + (TmpNum - 1)

        CrcStr = Right("0000" & Hex(Temp), 4)
        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))


        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = LowByte
        CmdStr(3) = HighByte
        CmdStr(4) = &H0
        CmdStr(5) = &H7E

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte2 As Byte
        Dim HighByte2 As Byte
        LowByte2 = Val("&H" & CrcStr.Substring(0, 2))
        HighByte2 = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte2
        CmdStr(7) = LowByte2

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 39 (&amp;H27) registers from &amp;H006C.
    ''' </summary>
    Public Function ReadDataSJ(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &H6C
        CmdStr(4) = &H0
        CmdStr(5) = &H27

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function


    ''' <summary>
    ''' Reads 24 (&amp;H18) registers from &amp;H0300.
    ''' </summary>
    Public Function ReadAnalog(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H3
        CmdStr(3) = &H0
        CmdStr(4) = &H0
        CmdStr(5) = &H18

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 16 (&amp;H10) registers from &amp;H0350.
    ''' </summary>
    Public Function ReadTemp(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H3
        CmdStr(3) = &H50
        CmdStr(4) = &H0
        CmdStr(5) = &H10

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads four registers from &amp;H0340.
    ''' </summary>
    Public Function ReadStauts(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H3
        CmdStr(3) = &H40
        CmdStr(4) = &H0
        CmdStr(5) = &H4

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads one of several ten-register blocks laid end to end from &amp;H00A0: Index 0 starts at
    ''' &amp;H00A0, 1 at &amp;H00AA, 2 at &amp;H00B4.
    ''' </summary>
    Public Function ReadElecSJ(ByVal Addr As Integer, ByVal Index As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        ' The sum must fit in one byte, so Index runs from 0 to 9 (9 gives &HFA); Index 10 gives
        ' 260 and the conversion overflows.
        CmdStr(3) = &HA0 + &HA * Index
        CmdStr(4) = &H0
        CmdStr(5) = &HA

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads eight registers from &amp;H00D2.
    ''' </summary>
    Public Function ReadElecSJ4xx(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &HD2
        CmdStr(4) = &H0
        CmdStr(5) = &H8

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads four registers from &amp;H00DA, just after the eight read by ReadElecSJ4xx (&amp;HD2 +
    ''' 8).
    ''' </summary>
    Public Function ReadElecSJWG(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &HDA
        CmdStr(4) = &H0
        CmdStr(5) = &H4

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 12 (&amp;H0C) registers from &amp;H00DE, just after the four read by ReadElecSJWG
    ''' (&amp;HDA + 4).
    ''' </summary>
    Public Function ReadElecSJYG(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &HDE
        CmdStr(4) = &H0
        CmdStr(5) = &HC

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 12 registers from &amp;H00EA, just after the block read by ReadElecSJYG (&amp;HDE +
    ''' 12).
    ''' </summary>
    Public Function ReadElecZHWG(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &HEA
        CmdStr(4) = &H0
        CmdStr(5) = &HC

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' This overload without Index reads 86 (&amp;H56) registers from &amp;H00A0 to &amp;H00F5 in
    ''' one request, covering the Index blocks and the ranges of ReadElecSJ4xx through ReadElecZHWG.
    ''' </summary>
    Public Function ReadElecSJ(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &HA0
        CmdStr(4) = &H0
        CmdStr(5) = &H56

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function

    ''' <summary>
    ''' Reads 11 (&amp;H0B) registers from &amp;H0001, the block SetPara writes.
    ''' </summary>
    Public Function ReadPara(ByVal Addr As Integer)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(5)

        CmdStr(0) = Addr
        CmdStr(1) = &H3
        CmdStr(2) = &H0
        CmdStr(3) = &H1
        CmdStr(4) = &H0
        CmdStr(5) = &HB

        Dim CRC As Long
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)

        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(7)
        CmdStr(6) = HighByte
        CmdStr(7) = LowByte

        Return CmdStr
    End Function


    ''' <summary>
    ''' Write frame for the same 11 registers: byte 6 is the byte count 22 (&amp;H16), and data
    ''' fills slots 7 to 28. Numeric fields go high byte first, split by integer division and Mod by
    ''' 256.
    ''' </summary>
    Public Function SetPara(ByVal Addr As Integer, ByVal Mv As ModuleValue)

        Dim CmdStr As Byte()
        Dim CrcStr As String

        ReDim CmdStr(28)

        CmdStr(0) = Addr
        CmdStr(1) = &H10
        CmdStr(2) = &H0
        CmdStr(3) = &H1
        CmdStr(4) = &H0
        CmdStr(5) = &HB
        CmdStr(6) = &H16
        ' Val parses the value; a U0 of "380" gives bytes 1 and 124, since 380 = 1 * 256 + 124,
        ' and a value over 65535 overflows the high byte.
        CmdStr(7) = Val(Mv.U0) \ 256
        CmdStr(8) = Val(Mv.U0) Mod 256

        ' I0 is scaled by 10 before splitting, so 1.5 is sent as 15: bytes 0 and 15.
        CmdStr(9) = Val(Mv.I0 * 10) \ 256
        CmdStr(10) = Val(Mv.I0 * 10) Mod 256

        CmdStr(11) = Mv.Addr

        Dim TmpStr As String
        TmpStr = Right(LocalData.Bin(Mv.VerfyIndex, ""), 2) & "00"
        ' Str puts a leading space before positive numbers, which Trim removes, so BtlIndex 0
        ' contributes "3"; the joined text is read as one hex byte and must come to at most two
        ' hex digits.
        TmpStr = LocalData.BCDToHex(TmpStr) & Trim(Str(Mv.BtlIndex + 3))
        ' The trailing "&" makes Val read the hex text as a Long, so it never comes back negative
        ' before narrowing to Byte.
        CmdStr(12) = Val("&H" & TmpStr & "&")

        CmdStr(13) = Val(Mv.Ubb) \ 256
        CmdStr(14) = Val(Mv.Ubb) Mod 256

        CmdStr(15) = Val(Mv.Ibb) \ 256
        CmdStr(16) = Val(Mv.Ibb) Mod 256

        TmpStr = ""
        ' Builds a four-character flag string "0", C, B, A from left to right, with "0" for a True
        ' flag and "1" for False; IAfx True, IBfx False and ICfx True give "0010".
        If Mv.IAfx Then
            TmpStr = TmpStr + "0"
        Else
            TmpStr = TmpStr + "1"
        End If
        If Mv.IBfx Then
            TmpStr = "0" + TmpStr
        Else
            TmpStr = "1" + TmpStr
        End If
        If Mv.ICfx Then
            TmpStr = "0" + TmpStr
        Else
            TmpStr = "1" + TmpStr
        End If
        TmpStr = "0" + TmpStr
        TmpStr = LocalData.BCDToHex(TmpStr)

        ' Slot 17 becomes 1 only when PULSEO is False; otherwise it keeps its default zero.
        If Mv.PULSEO = False Then CmdStr(17) = &H1

        CmdStr(18) = Val("&H" & TmpStr & "&")

        CmdStr(19) = &H0

        TmpStr = ""
        ' With a six-character ZXStr the padded text is eight characters, split into two
        ' four-character halves that each pass through BCDToHex and are then joined and read as
        ' one hex byte.
        TmpStr = "00" + Mv.ZXStr
        TmpStr = LocalData.BCDToHex(Left(TmpStr, 4)) + LocalData.BCDToHex(Right(TmpStr, 4))

        CmdStr(20) = Val("&H" & TmpStr & "&")


        CmdStr(21) = Val(Mv.MCData) \ 256
        CmdStr(22) = Val(Mv.MCData) Mod 256

        ' PassWord must hold at least six hex digits; each pair becomes one byte, so "12AB34"
        ' sends &H12, &HAB, &H34.
        CmdStr(23) = CByte("&H" & Mid(Mv.PassWord, 1, 2))
        CmdStr(24) = CByte("&H" & Mid(Mv.PassWord, 3, 2))
        CmdStr(25) = CByte("&H" & Mid(Mv.PassWord, 5, 2))

        TmpStr = LocalData.BCDToHex(Mv.ActPower)

        CmdStr(26) = Val("&H" & TmpStr & "&")

        ' ForPower1 and ForPower2 are split the same way as ZXStr: the left four and right four
        ' characters each go through BCDToHex.
        TmpStr = LocalData.BCDToHex(Left(Mv.ForPower1, 4)) + LocalData.BCDToHex(Right(Mv.ForPower1, 4))

        CmdStr(27) = Val("&H" & TmpStr & "&")


        TmpStr = LocalData.BCDToHex(Left(Mv.ForPower2, 4)) + LocalData.BCDToHex(Right(Mv.ForPower2, 4))

        CmdStr(28) = Val("&H" & TmpStr & "&")

        Dim CRC As Long
        ' The checksum covers all 29 bytes; the frame then grows to 31, with the CRC's lower byte
        ' in slot 29.
        CRC = LocalData.CRC(CmdStr)
        CrcStr = Right("0000" & Hex(CRC), 4)



        Dim LowByte As Byte
        Dim HighByte As Byte
        LowByte = Val("&H" & CrcStr.Substring(0, 2))
        HighByte = Val("&H" & CrcStr.Substring(2, 2))

        ReDim Preserve CmdStr(30)
        CmdStr(29) = HighByte
        CmdStr(30) = LowByte

        Return CmdStr
    End Function

End Class
