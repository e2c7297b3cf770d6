Partial Class FrmGather
    Inherits System.Windows.Forms.Form

End Class
