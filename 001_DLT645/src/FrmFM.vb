''' <summary>
''' 冻结及清零操作：冻结命令（16H）、最大需量清零（19H）、电表清零（1AH）、事件清零（1BH），显示电表的应答
''' </summary>
Public Class FrmFM
    Private Logic As New WorkLogic
    Private ModDriver As New WatchDriver

    Private Sub FrmFM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModDriver.FENum = LocalData.OrderFENum
        CmbAddr.DisplayMember = "模块地址"
        CmbAddr.ValueMember = "ID"
        CmbAddr.DataSource = Logic.DataQuery("select * from ModInfo")
        DtpDJ.Value = Now
    End Sub

    ''' <summary>
    ''' Sends one command and waits for the reply; returns "成功", or "失败" with the error word text.
    ''' </summary>
    Private Function SendCommand(ByVal Buf() As Byte) As String
        Dim Reply() As Byte
        Dim Result As DataOut
        LblInf.Text = ""
        Application.DoEvents()
        Try
            If Not SerialPortHandle.IsOpen Then SerialPortHandle.Open()
            SerialPortHandle.DiscardInBuffer()
            SerialPortHandle.DiscardOutBuffer()
            SerialPortHandle.Write(Buf, 0, Buf.Length)
            LocalData.AddArr(Buf, True)
            Threading.Thread.Sleep(1000)
            Dim k As Integer = SerialPortHandle.BytesToRead
            If k = 0 Then Return "失败（电表无应答）"
            ReDim Reply(k - 1)
            SerialPortHandle.Read(Reply, 0, k)
            LocalData.AddArr(Reply, False)
            Result = ModDriver.DataDeal0(Reply)
            If Result Is Nothing OrElse Not Result.IsSuccess Then Return "失败（应答帧不正确）"
            ' 正常应答的控制码是命令码加80H，异常应答加C0H并带错误信息字
            If (Result.KZM And &HC0) = &H80 Then Return "成功"
            Return "失败：" & Result.ErrorInfo
        Catch ex As Exception
            Return "失败：串口" & SerialPortHandle.PortName & "打开失败"
        End Try
    End Function

    Private Sub BtnDJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDJ.Click
        ' 数据域 mm hh DD MM（BCD）；瞬时冻结为 99999999
        Dim N(3) As Integer
        Dim Parts() As String = {"mm", "HH", "dd", "MM"}
        For i As Integer = 0 To 3
            N(i) = IIf(ChkNow.Checked, &H99, Val("&H" & DtpDJ.Value.ToString(Parts(i))))
        Next
        LblInf.Text = "冻结" & SendCommand(ModDriver.SetDJData(CmbAddr.Text, N))
    End Sub

    Private Sub BtnXLZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnXLZero.Click
        LblInf.Text = "需量清零" & SendCommand(ModDriver.SetMaxXLZero(CmbAddr.Text, TxtPassWord.Text.Trim, TxtUserCode.Text.Trim))
    End Sub

    Private Sub BtnWatchZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWatchZero.Click
        LblInf.Text = "电表清零" & SendCommand(ModDriver.SetWatchZero(CmbAddr.Text, TxtPassWord.Text.Trim, TxtUserCode.Text.Trim))
    End Sub

    Private Sub BtnWarnZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWarnZero.Click
        LblInf.Text = "事件清零" & SendCommand(ModDriver.SetWarnZero(CmbAddr.Text, TxtPassWord.Text.Trim, TxtUserCode.Text.Trim, TxtDI.Text.Trim))
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
