' Transitional: the test forms that are not in the build yet, so FrmDetails compiles meanwhile.
' Each line goes when its form's own files come into the build.
Public Class FrmTest : Inherits Form : End Class
Public Class FrmLCDGDTSDZIGBEE : Inherits Form : End Class
Public Class FrmLCDGDTSD209 : Inherits Form : End Class
