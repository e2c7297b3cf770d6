''' <summary>
''' 广播校时：把所选时间（或计算机时间）以广播命令（08H，地址 999999999999）发给线上所有电表，电表不应答
''' </summary>
Public Class FrmTime
    Private ModDriver As New WatchDriver

    Private Sub FrmTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModDriver.FENum = LocalData.OrderFENum
        DtpDate.Value = Now
        DtpTime.Value = Now
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim T As DateTime
        If ChkPC.Checked Then
            T = Now
        Else
            T = DtpDate.Value.Date + DtpTime.Value.TimeOfDay
        End If
        ' 秒 分 时 日 月 年，各一个BCD字节
        Dim Parts() As String = {"ss", "mm", "HH", "dd", "MM", "yy"}
        Dim TimeData(5) As Byte
        For i As Integer = 0 To 5
            TimeData(i) = Val("&H" & T.ToString(Parts(i)))
        Next
        Dim Buf() As Byte = ModDriver.SetTime(TimeData)
        Try
            If Not SerialPortHandle.IsOpen Then SerialPortHandle.Open()
            SerialPortHandle.DiscardInBuffer()
            SerialPortHandle.Write(Buf, 0, Buf.Length)
            LocalData.AddArr(Buf, True)
            LblInf.Text = "已广播校时：" & T.ToString("yyyy-MM-dd HH:mm:ss")
        Catch ex As Exception
            MsgBox("串口" & SerialPortHandle.PortName & "打开失败", MsgBoxStyle.OkOnly, "系统信息")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
