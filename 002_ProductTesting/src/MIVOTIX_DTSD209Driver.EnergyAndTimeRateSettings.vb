' Builds byte frames for a meter: SetDN packs a ModuleValue's energy values into a write frame,
' ReadTimeRate builds a two-register read of one time-rate slot, and SetTimeRate builds the
' matching write of hour, minute and rate number. Each function fills a fixed header and then the
' payload. It computes LocalData.CRC over everything written so far and appends the CRC's
' low-order byte, then its high-order byte. Callers receive the finished array.
Partial Public Class MIVOTIX_DTSD209Driver

    Public Function SetDN(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer)

        ' 设置电能数据

        Dim ReturnData() As Byte

        Dim DataValue As Dictionary(Of String, String)
        DataValue = Mv.ValueHsh

        ' Room for the ten header bytes plus four bytes per value; the two CRC bytes are added
        ' after the checksum is taken.
        ReDim ReturnData(DataValue.Count * 4 - 1 + 10)

        ' Unlike the time-rate frames, this frame starts with three fixed bytes before the address
        ' and function code 0x10.
        ReturnData(0) = &H44
        ReturnData(1) = &H4C
        ReturnData(2) = &H53
        ReturnData(3) = Addr
        ReturnData(4) = &H10

        ReturnData(5) = &H0
        ' Bytes 6 to 9 hold the start register, the register count and the byte length. For Index
        ' 0 to 4 the start steps by ten, e.g. Index 2 gives 0xA0 + 20 = 0xB4. An Index outside 0
        ' to 8 leaves these bytes zero.
        If Index >= 0 And Index <= 4 Then
            ReturnData(6) = &HA0 + 10 * Index
            ReturnData(7) = &H0
            ReturnData(8) = &HA
            ReturnData(9) = &H14
        ElseIf Index = 5 Then
            ReturnData(6) = &HD2
            ReturnData(7) = &H0
            ReturnData(8) = &H8
            ReturnData(9) = &H10
        ElseIf Index = 6 Then
            ReturnData(6) = &HDA
            ReturnData(7) = &H0
            ReturnData(8) = &H4
            ReturnData(9) = &H8
        ElseIf Index = 7 Then
            ReturnData(6) = &HDE
            ReturnData(7) = &H0
            ReturnData(8) = &HC
            ReturnData(9) = &H18
        ElseIf Index = 8 Then
            ReturnData(6) = &HEA
            ReturnData(7) = &H0
            ReturnData(8) = &HC
            ReturnData(9) = &H18
        End If

        Dim DataTmp(DataValue.Count - 1) As Double
        Dim sTemp As String
        sTemp = ""
        Dim strTemp(DataValue.Count * 4 - 1) As Object
        For i As Integer = 0 To DataValue.Count - 1

            ' Only keys beginning with this prefix keep a sign; their negative values are
            ' converted by LocalData.FBMDATA4. Every other key is sent as its absolute value
            ' scaled by 100, e.g. 12.34 becomes 1234.
            If (Microsoft.VisualBasic.Left(DataValue.Keys(i).ToString.Trim, 2)) = "组合" Then

                If (Val(System.Linq.Enumerable.ElementAtOrDefault(DataValue.Values, i)) < 0) Then
                    DataTmp(i) = Math.Abs(System.Linq.Enumerable.ElementAtOrDefault(DataValue.Values, i) * 100)
                    DataTmp(i) = LocalData.FBMDATA4(System.Linq.Enumerable.ElementAtOrDefault(DataValue.Values, i))

                Else
                    DataTmp(i) = (System.Linq.Enumerable.ElementAtOrDefault(DataValue.Values, i)) * 100
                End If
            Else
                DataTmp(i) = Math.Abs(System.Linq.Enumerable.ElementAtOrDefault(DataValue.Values, i) * 100)
            End If

            ' Each value becomes exactly eight hex digits, padded on the left or cut to the
            ' rightmost eight, so sTemp holds four bytes per value, most significant first.
            sTemp = sTemp & Microsoft.VisualBasic.Right("00000000" & LocalData.Qhex(DataTmp(i)), 8)
        Next

        For i As Integer = 0 To DataValue.Count * 4 - 1
            ' Each two-digit slice is kept as an "&H" string and converted to a Byte when copied
            ' into the frame.
            strTemp(i) = "&H" & Microsoft.VisualBasic.Mid(sTemp, 2 * i + 1, 2)
        Next

        For i As Integer = 0 To UBound(strTemp)
            ReturnData(10 + i) = strTemp(i)
        Next

        Dim crc_value As Long

        ' The checksum covers bytes 0 to Count*4+9, taken before the frame is extended.
        crc_value = LocalData.CRC(ReturnData)

        Dim scrc As String
        scrc = Microsoft.VisualBasic.Right("0000" & Hex(crc_value), 4)

        Dim CL As Byte, CH As Byte

        ' CL receives the first two hex digits (the high-order byte) and CH the last two, so
        ' writing CH before CL puts the low-order byte first.
        CL = Val("&H" & scrc.Substring(0, 2))

        CH = Val("&H" & scrc.Substring(2, 2))

        ' Extends to Count*4+13 bytes; for two values the CRC lands at indices 18 and 19.
        ReDim Preserve ReturnData(DataValue.Count * 4 - 1 + 12)


        ReturnData(DataValue.Count * 4 - 1 + 11) = CH

        ReturnData(DataValue.Count * 4 - 1 + 12) = CL


        Return ReturnData

    End Function

    Public Function ReadTimeRate(ByVal Addr As Integer, ByVal Index As Integer) As Byte()

        Dim ReturnData() As Byte

        ReDim ReturnData(5)

        ReturnData(0) = Addr
        ReturnData(1) = &H3
        ' Register 928 + Index*2 is split big-endian. Index 1 gives 930 = 0x3A2, padded to "03A2",
        ' so bytes 2 and 3 are 0x03 and 0xA2. Function 3 reads two registers there.
        ReturnData(2) = "&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(3) = "&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(4) = &H0
        ReturnData(5) = &H2

        Dim crc_value As Long

        crc_value = LocalData.CRC(ReturnData)

        Dim scrc As String
        scrc = Microsoft.VisualBasic.Right("0000" & Hex(crc_value), 4)

        Dim CL As Byte, CH As Byte

        CL = Val("&H" & scrc.Substring(0, 2))

        CH = Val("&H" & scrc.Substring(2, 2))

        ReDim Preserve ReturnData(7)
        ReturnData(6) = CH
        ReturnData(7) = CL

        Return ReturnData

    End Function

    Public Function SetTimeRate(ByVal Addr As Integer, ByVal Mv As ModuleValue, ByVal Index As Integer)

        Dim ReturnData() As Byte

        ReDim ReturnData(10)

        ReturnData(0) = Addr
        ReturnData(1) = &H10
        ReturnData(2) = "&H" & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(3) = "&H" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Right("000" & Hex(928 + Index * 2), 4), 2)
        ReturnData(4) = &H0
        ReturnData(5) = &H2

        ' Byte count 4 for the two registers: hour, minute, a zero byte, then the rate number plus
        ' one.
        ReturnData(6) = &H4

        ReturnData(7) = Mv.TimeRateHour
        ReturnData(8) = Mv.TimeRateMinute
        ReturnData(9) = &H0
        ReturnData(10) = Mv.TimeRateNum + 1

        Dim crc_value As Long

        crc_value = LocalData.CRC(ReturnData)

        Dim scrc As String
        scrc = Microsoft.VisualBasic.Right("0000" & Hex(crc_value), 4)

        Dim CL As Byte, CH As Byte

        CL = Val("&H" & scrc.Substring(0, 2))

        CH = Val("&H" & scrc.Substring(2, 2))

        ReDim Preserve ReturnData(12)
        ReturnData(11) = CH
        ReturnData(12) = CL

        Return ReturnData

    End Function

End Class
