''' <summary>
''' 串口设置: the port dialog that Frm48, Frm84, Frm9011D, Frm9015 and FrmEX833I4G open for every
''' product but LCDGDTSD208; the same dialog as FrmSetPort208 (port, baud and parity from the
''' product's lists into LocalData.PortName, P_BTL and ComSettings).
''' </summary>
Public Class frmSetPort
    Inherits FrmSetPort208
End Class
