Public Class FrmPush

End Class
