' Button handlers on this form build command frames for an EX8610 device and send them over the
' link chosen in CmbCommModel: serial port, UDP or TCP. Each handler creates a new EX8610, gets a
' byte frame from it using the device address in CmbDtAddr, passes the frame to AddArr, then sends
' it. In serial mode the handlers set the shared fields mSendLength and mWaitValue and clear both
' port buffers before writing, and some handlers also set CommandName first. On any exception,
' serial mode with a closed port gives a prompt to open it; in every other case the error goes to
' RecordError with the module name and the time.
Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

    Private Sub BtnSetTime208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetTime208.Click
        Try
            ' Range is checked before IsNumeric because Val reads only leading digits: "12ab"
            ' gives 12 and passes here, then fails the IsNumeric test. Text with no leading
            ' number, such as "ab", gives 0 and also passes here until IsNumeric rejects it.
            If Val(TxtYear.Text) < 0 Or Val(TxtYear.Text) > 99 Then
                MsgBox("年份设定值超出2000～2099", vbOKOnly, "警告")
                Exit Sub
            End If

            If IsNumeric(TxtYear.Text) = False Then
                MsgBox("年份设定值必须为数字", vbOKOnly, "警告")
                Exit Sub
            End If


            If IsNumeric(TxtMonth.Text) = False Then
                MsgBox("月份设定值必须为数字", vbOKOnly, "警告")
                Exit Sub
            End If

            If IsNumeric(TxtHour.Text) = False Then
                MsgBox("小时设定值必须为数字", vbOKOnly, "警告")
                Exit Sub
            End If

            If IsNumeric(TxtMinute.Text) = False Then
                MsgBox("分钟设定值必须为数字", vbOKOnly, "警告")
                Exit Sub
            End If

            If IsNumeric(TxtSecond.Text) = False Then
                MsgBox("秒设定值必须为数字", vbOKOnly, "警告")
                Exit Sub
            End If

            If IsNumeric(TxtDay.Text) = False Then
                MsgBox("日期设定值必须为数字", vbOKOnly, "警告")
                Exit Sub
            End If

            ' The month must be valid before the day check, because the allowed number of days
            ' depends on it.
            If Val(TxtMonth.Text) < 1 Or Val(TxtMonth.Text) > 12 Then
                MsgBox("月份设定值超出1～12", vbOKOnly, "警告")
                Exit Sub
            End If

            If Val(TxtMonth.Text) = 1 Or Val(TxtMonth.Text) = 3 Or Val(TxtMonth.Text) = 5 Or Val(TxtMonth.Text) = 7 Or _
            Val(TxtMonth.Text) = 8 Or Val(TxtMonth.Text) = 10 Or Val(TxtMonth.Text) = 12 Then
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 31 Then
                    MsgBox("日期设定值超出1～31", vbOKOnly, "警告")
                    Exit Sub
                End If
            ElseIf Val(TxtMonth.Text) = 2 Then
                ' The leap rule is applied to the two-digit year. For 1 to 99, Mod 100 is never 0,
                ' so only Mod 4 decides: 24 allows 29 days and 23 allows 28. Year 0 is leap
                ' through the Mod 400 clause.
                If ((Val(TxtYear.Text) Mod 100 <> 0) And (Val(TxtYear.Text) Mod 4 = 0)) Or (Val(TxtYear.Text) Mod 400 = 0) Then
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 29 Then
                        MsgBox("日期设定值超出1～29", vbOKOnly, "警告")
                        Exit Sub
                    End If
                Else
                    If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 28 Then
                        MsgBox("日期设定值超出1～28", vbOKOnly, "警告")
                        Exit Sub
                    End If
                End If
            Else
                ' Months 4, 6, 9 and 11 reach this branch and get 30 days.
                If Val(TxtDay.Text) < 1 Or Val(TxtDay.Text) > 30 Then
                    MsgBox("日期设定值超出1～30", vbOKOnly, "警告")
                    Exit Sub
                End If
            End If

            ' Hour, minute and second are only range-checked. The IsNumeric tests above have
            ' already rejected non-numeric text.
            If Val(TxtHour.Text) < 0 Or Val(TxtHour.Text) > 23 Then
                MsgBox("小时设定值超出0～23小时", vbOKOnly, "警告")
                Exit Sub
            End If

            If Val(TxtMinute.Text) < 0 Or Val(TxtMinute.Text) > 59 Then
                MsgBox("分钟设定值超出0～59分", vbOKOnly, "警告")
                Exit Sub
            End If

            If Val(TxtSecond.Text) < 0 Or Val(TxtSecond.Text) > 59 Then
                MsgBox("秒设定值超出0～59秒", vbOKOnly, "警告")
                Exit Sub
            End If

            ' Both objects are declared As Object, so SetTime and the ModuleValue fields are
            ' resolved at run time. The fields receive the trimmed text, not numbers.
            Dim mHyb As Object = New EX8610
            Dim ModSetData As Object
            ModSetData = New EX8610.ModuleValue
            With ModSetData
                .Years = TxtYear.Text.Trim
                .Months = TxtMonth.Text.Trim
                .Days = TxtDay.Text.Trim
                .Hours = TxtHour.Text.Trim
                .Minutes = TxtMinute.Text.Trim
                .Seconds = TxtSecond.Text.Trim
            End With

            ' The device address is Val of the combo text, so text that does not start with a
            ' number gives address 0.
            Dim bytesCmd() As Byte = mHyb.SetTime(Val(CmbDtAddr.Text), ModSetData)
            LocalData.AddArr(bytesCmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' TxtPause is in seconds and mWaitValue in milliseconds: "0.5" gives 500.
                    ' Unlike the other handlers, this branch writes through LocalData.SerialPort1
                    ' and leaves mSendLength unchanged.
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    ' Both buffers are cleared before the write, so bytes still waiting from an
                    ' earlier exchange are not read as the answer to this frame.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(bytesCmd, 0, bytesCmd.Length)

                    TL2.Text = "通讯状态: 正在设置时钟..."

                Case "UDP"
                    ' UDP gets SelectedID through Val, while TCP gets SelectedID unchanged.
                    UDP.Send(Val(SelectedID), bytesCmd)  '设置时钟
                Case "TCP"
                    TCP.Send(SelectedID, bytesCmd)  '设置时钟
            End Select
        Catch ex As Exception
            ' In serial mode with the port closed, any exception is shown as a prompt to open it.
            ' Otherwise the error is logged.
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "设置时钟 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads energy values. The CmbDNType index picks the frame: index 0 uses ReadElec and any
    ''' other index uses ReadKGLElec.
    ''' </summary>
    Private Sub BtnReadDND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadDND.Click
        Try
            CommandName = "读取基本电参数1"
            Dim mHyb As New EX8610
            Dim bytesCmd() As Byte
            If CmbDNType.SelectedIndex = 0 Then
                bytesCmd = mHyb.ReadElec(Val(CmbDtAddr.Text))
            Else
                bytesCmd = mHyb.ReadKGLElec(Val(CmbDtAddr.Text))
            End If
            LocalData.AddArr(bytesCmd, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' UBound + 1 is the frame length. An 8-byte frame has UBound 7 and gives 8.
                    mSendLength = UBound(bytesCmd) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(bytesCmd, 0, bytesCmd.Length)

                    TL2.Text = "通讯状态: 正在读取电能参数..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), bytesCmd)
                Case "TCP"
                    TCP.Send(SelectedID, bytesCmd)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取电能参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the six values typed into TxtSetDND0 to TxtSetDND5 on panel PElec, after checking
    ''' each one against a limit set by voltage and current. Only mData(0) to mData(5) are used.
    ''' </summary>
    Private Sub BtnClearElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearElec.Click
        Try
            Dim mData(7) As Single
            Dim mQueryValue As Double
            Dim mHyb As Integer
            Dim mElecStr2 As String
            mQueryValue = 1
            mHyb = CmbDtAddr.SelectedIndex
            mElecStr2 = ""

            Dim mHyb_Module As New EX8610
            Dim ModSetData As New EX8610.ModuleValue

            Dim LSU As Long
            Dim LSI As Long

            ' When ISzxDl is True, each base value is multiplied by its ratio box; otherwise the
            ' raw TxtU0 and TxtI0 values are used. Assigning to Long rounds any fraction.
            If ISzxDl = True Then
                LSU = Val(TxtU0.Text) * Val(TxtUbb.Text)
                LSI = Val(TxtI0.Text) * Val(TxtIbb.Text)
            Else
                LSU = Val(TxtU0.Text)
                LSI = Val(TxtI0.Text)
            End If

            Dim mi As Integer
            Dim mi2 As Integer

            For mi = 0 To 5
                ' The limit is the same for all six entries: 4294967295 × LSU × LSI / 10800000.
                ' With LSU 100 and LSI 5 it comes to about 198841.08, stored as a Single.
                mData(mi) = 4294967295.0 * LSU * LSI / 10800000
                '-----检查设定的值是否超出范围
                Dim TestTxt As TextBox = PElec.Controls("TxtSetDND" + mi.ToString.Trim)
                ' If any one entry's absolute value is over the limit, the handler stops before
                ' any frame is built, so nothing is sent.
                If Math.Abs(Val(TestTxt.Text)) > mData(mi) Then
                    MsgBox("输入电量数据超出范围", vbOKOnly, "系统提示：")
                    Exit Sub
                End If
            Next mi

            For mi2 = 0 To 5
                Dim mTextBox As TextBox = PElec.Controls("TxtSetDND" + mi2.ToString.Trim)
                ' This scaling is the reverse of the limit formula, so an entry equal to the limit
                ' maps to 4294967295. Example with LSU 100 and LSI 5: entry 10 becomes 10 / 100 /
                ' 5 × 10800000 = 216000. LSU or LSI of 0 makes this step divide by zero.
                mData(mi2) = mQueryValue * Val(mTextBox.Text) / LSU / LSI * 10800000
                ' Qhex's text for each value is padded on the left with zeros and cut to its last
                ' 8 characters. The six values therefore make one 48-character string in the order
                ' of the boxes.
                mElecStr2 = mElecStr2 + Microsoft.VisualBasic.Right("00000000" + Qhex(mData(mi2)), 8)
            Next mi2
            ModSetData.SetElecStr = mElecStr2

            Dim ModCmdString() As Byte = mHyb_Module.SetElec(Val(CmbDtAddr.Text), ModSetData, 8)
            LocalData.AddArr(ModCmdString, True)

            Select Case CmbCommModel.Text
                Case "串口"

                    mSendLength = UBound(ModCmdString) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000


                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ModCmdString, 0, ModCmdString.Length)

                    TL2.Text = "通讯状态: 正在设置电能参数..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ModCmdString)
                Case "TCP"
                    TCP.Send(SelectedID, ModCmdString)
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "设置电能参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so its declaration does not connect it to any control's
    ''' click.
    ''' </summary>
    Private Sub BtnReadWarnPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim mHyb_Module As New EX8610
            Dim ModCmdString() As Byte
            ModCmdString = mHyb_Module.ReadWarnSet(Val(CmbDtAddr.Text))

            LocalData.AddArr(ModCmdString, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(ModCmdString) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ModCmdString, 0, ModCmdString.Length)

                    TL2.Text = "通讯状态: 正在读取报警参数..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ModCmdString)  '读取报警参数
                Case "TCP"
                    TCP.Send(SelectedID, ModCmdString)  '读取报警参数
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取报警参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends two ReadSwitch frames one after the other, using arguments (2, 8) and then (1, 2).
    ''' CommandName is set to "读开关" first.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            Dim mHyb_Module As New EX8610
            Dim ModCmdString() As Byte
            ModCmdString = mHyb_Module.ReadWarnSet(Val(CmbDtAddr.Text))

            CommandName = "读开关"
            ModCmdString = mHyb_Module.ReadSwitch(Val(CmbDtAddr.Text), 2, 8)

            LocalData.AddArr(ModCmdString, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(ModCmdString) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ModCmdString, 0, ModCmdString.Length)

                    TL2.Text = "通讯状态: 正在读取开关参数..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ModCmdString)
                Case "TCP"
                    TCP.Send(SelectedID, ModCmdString)
            End Select
            ' Blocks for mWaitValue plus 1000 ms before building the second frame: a pause of 0.5
            ' s waits 1500 ms. mWaitValue is only updated in the serial branch, so UDP and TCP use
            ' whatever value it already holds.
            Delay(mWaitValue + 1000)
            ModCmdString = mHyb_Module.ReadSwitch(Val(CmbDtAddr.Text), 1, 2)
            LocalData.AddArr(ModCmdString, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(ModCmdString) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ModCmdString, 0, ModCmdString.Length)

                    TL2.Text = "通讯状态: 正在读取开关参数..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ModCmdString)
                Case "TCP"
                    TCP.Send(SelectedID, ModCmdString)
            End Select
            ' The same wait follows the second frame before the handler returns.
            Delay(mWaitValue + 1000)
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取报警参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads rate periods. CmbTime.SelectedIndex is passed as is, so with nothing selected the
    ''' value is -1.
    ''' </summary>
    Private Sub BtnReadRateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReadRateTime.Click
        Try
            Dim mHyb_Module As New EX8610
            Dim ModCmdString() As Byte

            ModCmdString = mHyb_Module.ReadTimeRate(Val(CmbDtAddr.Text), CmbTime.SelectedIndex)

            AddArr(ModCmdString, True)

            Select Case CmbCommModel.Text
                Case "串口"

                    mSendLength = UBound(ModCmdString) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ModCmdString, 0, ModCmdString.Length)

                    TL2.Text = "通讯状态: 正在读取费率时段..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ModCmdString)  '读取费率时段
                Case "TCP"
                    TCP.Send(SelectedID, ModCmdString)  '读取费率时段
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取费率时段 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Reads rate parameters, with CommandName set to "费率时段" before the frame is built.
    ''' </summary>
    Private Sub BtnReadRateElec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRWRateElec.Click
        Try
            CommandName = "费率时段"

            Dim mHyb_Module As New EX8610
            Dim ModCmdString() As Byte

            ' ReadRatePara takes only the device address, unlike ReadTimeRate, which also takes
            ' the CmbTime selection.
            ModCmdString = mHyb_Module.ReadRatePara(Val(CmbDtAddr.Text))

            AddArr(ModCmdString, True)

            Select Case CmbCommModel.Text
                Case "串口"
                    mSendLength = UBound(ModCmdString) + 1
                    mWaitValue = Val(TxtPause.Text.Trim) * 1000

                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(ModCmdString, 0, ModCmdString.Length)

                    TL2.Text = "通讯状态: 正在读取费率参数..."

                Case "UDP"
                    UDP.Send(Val(SelectedID), ModCmdString)  '读取费率参数
                Case "TCP"
                    TCP.Send(SelectedID, ModCmdString)  '读取费率参数
            End Select
        Catch ex As Exception
            If CmbCommModel.Text = "串口" AndAlso SerialPort1.IsOpen = False Then
                MessageBox.Show("请先打开串口")
            Else
                RecordError(EquipData.ModName.Trim & "读取费率参数 报错:" & ex.Message & "时间:" & Now.ToString)
            End If
        End Try

    End Sub

End Class
