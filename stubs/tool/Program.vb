' Stand-in for the host programs ProductTesting starts that can't be had here: the six
' third-party tools of FrmTool (debugging assistants, TCP/UDP and serial test tools, ModScan,
' ZNetCom) and AutoUpdater.exe. It only shows a window naming the program it stands for.
Imports System
Imports System.Windows.Forms

Public Class Program
    <STAThread()> _
    Public Shared Sub Main()
        Dim name As String = IO.Path.GetFileName(Application.ExecutablePath)
        Dim f As New Form With {.Text = name, .Width = 360, .Height = 120}
        f.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = name & vbCrLf & "（替身程序：原第三方程序在此不可得）"})
        Application.Run(f)
    End Sub
End Class
