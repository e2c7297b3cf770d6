''' <summary>
''' Serves as a launcher panel: on load it points the skin engine at a skin file in the program's
''' startup folder, and each link label starts one helper executable from a subfolder of that same
''' folder. The handlers share no state and can run in any order.
''' </summary>
Public Class FrmTool

    Private Sub FrmTool_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' StartupPath carries no trailing separator, so the backslash is added here; with a
        ' startup folder of D:\Tools the skin path becomes D:\Tools\ followed by the file name.
        Me.SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start returns as soon as the tool is launched; the form neither waits for the
        ' tool nor tracks it afterwards.
        System.Diagnostics.Process.Start(Application.StartupPath & "\力创\力创调试助手V1.2.exe")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Three links share the TCP tools subfolder, so moving that folder means editing all three
        ' paths.
        System.Diagnostics.Process.Start(Application.StartupPath & "\TCP测试工具\TCPUDPDbg.exe")
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        System.Diagnostics.Process.Start(Application.StartupPath & "\TCP测试工具\SocketTool.exe")
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        System.Diagnostics.Process.Start(Application.StartupPath & "\TCP测试工具\串口调试32.exe")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Paths are built from the startup folder rather than the current working directory, so a
        ' shortcut with a different working directory still finds the tools.
        System.Diagnostics.Process.Start(Application.StartupPath & "\ModScan\ModScan32.exe")
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        System.Diagnostics.Process.Start(Application.StartupPath & "\enetcom\ZNetCom2.exe")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Written with '/', so that under Mono too the 645 folder is that program's startup folder.
        System.Diagnostics.Process.Start(Application.StartupPath & "/645/DLT645规约电能表抄表模拟软件.exe")
    End Sub
End Class
