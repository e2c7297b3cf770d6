''' <summary>
''' Starts the Windows Forms app with visual styles and shows the login form as the main window.
''' </summary>
Public Class Program
    ''' <summary>
    ''' 应用程序的主入口点。
    ''' </summary>
    <STAThread()> _
    Friend Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New FrmLogin())
    End Sub 
End Class
