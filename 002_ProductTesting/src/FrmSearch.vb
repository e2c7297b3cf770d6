Public Class FrmSearch

End Class
