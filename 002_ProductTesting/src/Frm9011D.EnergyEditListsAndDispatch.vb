' Sets and clears the accumulated energy of one channel on the selected module, builds the columns
' of the form's list views, and takes in device frames. The set and clear handlers read the
' channel number from the clicked control's name, choose a command builder from the model name in
' LocalData.EquipData.ModName, and send the frame over the selected link. The receive event queues
' each frame under a lock and signals ManualReset. DataDeal records a frame and passes it to the
' parser for the current model.
Imports System.Threading
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    '============================================================================================================================手动类

    Private Function SetDN(ByVal Sender As Object, ByVal e As EventArgs)
        Dim TmpBtn As System.Windows.Forms.Button = CType(Sender, System.Windows.Forms.Button)
        Dim TmpName As String = TmpBtn.Name.Trim
        Dim TmpID As Integer
        ' The last character of the name is the channel, so "TxtDN3"-style names give 3 and only
        ' channels 0 to 9 can be reached; this conversion runs before the Try.
        TmpID = Strings.Right(TmpName.Trim, 1)
        Try
            ' Only the EDAZL2B model is handled here; for any other model a click does nothing.
            If LocalData.EquipData.ModName.Trim = "EDAZL2B" Then
                ' The selected address index picks this module's voltage and current factors from
                ' the LocalData arrays.
                LoopModNum = CmbDtAddr.SelectedIndex
                Dim mEDAZL2B As EDAZL2BDriver = New EDAZL2BDriver()
                Dim sendValue As EDAZL2BDriver.ModuleValue = New EDAZL2BDriver.ModuleValue()
                Dim pulse As Double = 1
                Dim txtdn As TextBox = CType(Me.Panel1.Controls.Item("TxtDN" & TmpID.ToString().Trim()), TextBox)
                ' The entered energy is scaled by 10800000 and divided by the product of the four
                ' factors. For example, entering 1 with factors 100, 1, 5 and 1 gives 10800000 /
                ' 500 = 21600. A zero product with a nonzero input gives infinity, which the check
                ' below rejects.
                sendValue.ElecData = pulse * (Val(txtdn.Text) * 10800000) / (LocalData.ModU0(LoopModNum) * LocalData.Modubb(LoopModNum) * LocalData.ModI0(LoopModNum) * LocalData.ModIbb(LoopModNum))
                ' 4294967295 is the largest unsigned 32-bit value, so larger results are refused
                ' before any frame is built.
                If sendValue.ElecData > 4294967295 Then
                    MsgBox("电能值超出范围,请重新输入!", MsgBoxStyle.Information, "电量设定")
                    Exit Function
                End If
                Dim sendbytes() As Byte = mEDAZL2B.SetElec(Val(CmbDtAddr.Text), sendValue, TmpID)
                SendCmd(sendbytes, "正在设置电量")
            End If
        Catch ex As Exception
            ' In serial mode, while the serial port is closed, any failure is reported as a closed
            ' port and not logged.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "设置" & TmpName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Function

    Private Function ClearDN(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sendbytes() As Byte = Nothing
        Dim TmpBtn As System.Windows.Forms.LinkLabel = CType(sender, System.Windows.Forms.LinkLabel)
        Dim TmpName As String = TmpBtn.Name.Trim
        Dim TmpID As Integer
        ' The channel comes from the LinkLabel name in the same way as in SetDN.
        TmpID = Strings.Right(TmpName.Trim, 1)
        Try
            ' If no model matches, sendbytes stays Nothing.
            If LocalData.EquipData.ModName.Trim = "IXTETOR9011D" Then
                Dim context As IXTETOR9011D = New IXTETOR9011D()
                Dim sendValue As IXTETOR9011D.ModuleValue = New IXTETOR9011D.ModuleValue()
                sendbytes = context.ClearElec(Val(CmbDtAddr.Text), TmpID)
            ElseIf LocalData.EquipData.ModName.Trim = "IXTETOR9033D" Then
                Dim mIXTETOR9033D As IXTETOR9033D = New IXTETOR9033D()
                sendbytes = mIXTETOR9033D.ClearElec(Val(CmbDtAddr.Text), TmpID)
            ElseIf LocalData.EquipData.ModName.Trim = "IXTETOR9133A" Then
                Dim mIXTETOR9133A As New IXTETOR9133A()
                sendbytes = mIXTETOR9133A.ClearElec(Val(CmbDtAddr.Text), TmpID)
            ElseIf LocalData.EquipData.ModName.Trim = "IXTETOR9133AT1" Then
                Dim mIXTETOR9133AT1 As New IXTETOR9133AT1()
                sendbytes = mIXTETOR9133AT1.ClearElec(Val(CmbDtAddr.Text), TmpID)
            ElseIf LocalData.EquipData.ModName.Trim = "IXTETOR9133DP" Then
                ' The IXTETOR9133DP model is served by the IXTETOR9133ADP builder.
                Dim mIXTETOR9133ADP As New IXTETOR9133ADP()
                sendbytes = mIXTETOR9133ADP.ClearElec(Val(CmbDtAddr.Text), TmpID)
            End If
            ' The outgoing frame is shown with True. DataDeal makes the same call with False for
            ' received frames.
            LocalData.AddArr(sendbytes, True)
            Select Case CmbCommModel.Text
                Case "串口"
                    ' The frame length and the pause are stored for the serial reply handling. The
                    ' pause is entered in seconds, so "1.5" becomes 1500 ms.
                    mSendLength = UBound(sendbytes) + 1
                    mWaitValue = Val(TxtPause.Text.Trim()) * 1000
                    ' Both buffers are emptied so that leftover bytes are not mixed into the reply
                    ' to this command.
                    LocalData.SerialPort1.DiscardInBuffer()
                    LocalData.SerialPort1.DiscardOutBuffer()
                    LocalData.SerialPort1.Write(sendbytes, 0, sendbytes.Length)
                    TL2.Text = "通讯状态: 正在清除电量..."
                Case "UDP"
                    ' UDP takes SelectedID as a number, while TCP is given it unchanged.
                    UDP.Send(Val(SelectedID), sendbytes)
                Case "TCP"
                    TCP.Send(SelectedID, sendbytes)
            End Select
        Catch ex As Exception
            ' In serial mode, a closed serial port takes priority over logging the error.
            If CmbCommModel.Text = "串口" AndAlso Not LocalData.SerialPort1.IsOpen Then
                MessageBox.Show("请先打开串口")
                Exit Function
            End If
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "清除" & TmpName.Trim & " 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Function


    '清空搜索设备列表
    Private Sub InitSearchListView(ByVal IsBBH As Boolean)
        ' Only the items are cleared. The zero-width first column takes the item text, so the
        ' visible values sit in subitems.
        LVAddr.Items.Clear()
        LVAddr.Columns.Add("", 0, HorizontalAlignment.Center)
        LVAddr.Columns.Add("地址", 40, HorizontalAlignment.Center)
        LVAddr.Columns.Add("设备名(型号)", 200, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压量程(V)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流量程(A)", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电压变比", 100, HorizontalAlignment.Center)
        LVAddr.Columns.Add("电流变比", 100, HorizontalAlignment.Center)
        ' The version column is added only on request. The 9133DP model also gets a device-name
        ' column.
        If IsBBH Then LVAddr.Columns.Add("版本号", 100, HorizontalAlignment.Center)
        If LocalData.EquipData.ModName.Trim = "IXTETOR9133DP" Then LVAddr.Columns.Add("设备名称", 150, HorizontalAlignment.Center)
    End Sub

    ''初始化报警列表
    Private Sub InitWarnList()
        LVWarn.Items.Clear()
        LVWarn.Columns.Add("", 0, HorizontalAlignment.Center)
        LVWarn.Columns.Add("名称", 200, HorizontalAlignment.Center)
        LVWarn.Columns.Add("是否报警", 100, HorizontalAlignment.Center)
    End Sub


    ''' <summary>
    ''' Sets up a parameter table with name, value, unit and acquisition time for any list view
    ''' passed in.
    ''' </summary>
    Private Sub InitListViewDCS(ByVal LV As ListView)
        LV.Items.Clear()
        LV.Columns.Add("", 0, HorizontalAlignment.Center)
        LV.Columns.Add("参数名称", 120, HorizontalAlignment.Center)
        LV.Columns.Add("参数值", 80, HorizontalAlignment.Center)
        LV.Columns.Add("单位", 50, HorizontalAlignment.Center)
        LV.Columns.Add("采集时间", 140, HorizontalAlignment.Center)
    End Sub


    Private Sub DataReceiveEvent(ByVal ID As Long, ByVal Data() As Byte)
        Try
            ' The queue is locked because frames can arrive on a different thread from the one
            ' that reads the queue. Setting ManualReset wakes that reader.
            SyncLock RealDataQueue.SyncRoot
                RealDataQueue.Enqueue(Data)
            End SyncLock
            ManualReset.Set()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unknown models are only shown and never parsed. A parser exception is logged with the model
    ''' name and time and is not rethrown.
    ''' </summary>
    Private Sub DataDeal(ByVal ID As String, ByVal data() As Byte)
        Try
            LocalData.AddArr(data, False) '显示数据
            Dim modIBBit As Double = 1
            Select Case LocalData.EquipData.ModName.Trim
                Case "IXTETOR9011D"
                    DataDeal9011D(data)
                Case "IXTETOR9033D"
                    DataDeal9033D(data)
                Case "IXTETOR9133A"
                    DataDeal9133A(data)
                Case "IXTETOR9133AT1"
                    DataDeal9133AT1(data)
                Case "IXTETOR9133DP"
                    DataDeal9133ADP(data)
            End Select
        Catch ex As Exception
            LocalData.RecordError(LocalData.EquipData.ModName.Trim & "解析数据 报错:" & ex.Message & "时间:" & Now.ToString())
        End Try
    End Sub
End Class
