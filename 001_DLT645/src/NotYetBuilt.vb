' Transitional placeholders so FrmMain and FrmGather compile until each missing form is written.
' Each line goes when that form's real files come into the build.
Public Class FrmTime : Inherits Form : End Class
Public Class FrmFM : Inherits Form : End Class
Public Class FrmLoadData : Inherits Form : End Class
Public Class FrmEditPwd : Inherits Form : End Class
Public Class FrmPrice : Inherits Form : End Class
Public Class FrmJSDay : Inherits Form : End Class
Public Class FrmRead : Inherits Form : End Class
Public Class FrmMoney : Inherits Form : End Class
Public Class FrmData : Inherits Form : End Class
Public Class FrmOK : Inherits Form : End Class
Public Class FrmLog : Inherits Form : End Class
