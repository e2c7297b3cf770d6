Imports System.IO.Ports
Imports System.Threading

Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ShowOutData(ByVal mv As Modbus48.ModuleValue)
    Private Delegate Sub ShowXLData(ByVal mv As Modbus48.ModuleValue)

End Class
