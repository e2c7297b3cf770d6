Partial Public Class FrmM48A
  Inherits System.Windows.Forms.Form


End Class
