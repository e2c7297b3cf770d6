''' <summary>
''' 串口设置 for DDSD114 (Frm9011D, FrmEX833I4G): the same dialog as FrmSetPort208.
''' </summary>
Public Class FrmSetPortDDSD114
    Inherits FrmSetPort208
End Class
