' Transitional: the test forms that are not in the build yet, so FrmDetails compiles meanwhile.
' Each line goes when its form's own files come into the build.
Public Class FrmHBDMSD60 : Inherits Form : End Class
Public Class FrmEX8610 : Inherits Form : End Class
Public Class FrmEDAZL : Inherits Form : End Class
Public Class FrmDMSD : Inherits Form : End Class
Public Class FrmEX2 : Inherits Form : End Class
Public Class FrmEX8 : Inherits Form : End Class
Public Class FrmEX8015 : Inherits Form : End Class
Public Class FrmEX8017 : Inherits Form : End Class
Public Class FrmEX833 : Inherits Form : End Class
Public Class FrmEX833I4G : Inherits Form : End Class
Public Class FrmTest : Inherits Form : End Class
Public Class FrmDTSD2063000 : Inherits Form : End Class
Public Class FrmLCDGDTSDZIGBEE : Inherits Form : End Class
Public Class FrmLCDGDTSD209 : Inherits Form : End Class
