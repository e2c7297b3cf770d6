Public Class FrmAbout

End Class
