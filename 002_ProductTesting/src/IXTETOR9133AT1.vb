''' <summary>
''' IXTETOR9133AT1 三相智能电力仪表驱动：与 IXTETOR9133A 同一协议和寄存器，继电器控制参数多三个相位角
''' (ΦUCA、ΦUBC、ΦUAB，共26个)，越限报警位相应为52个。
''' </summary>
Public Class IXTETOR9133AT1
    Inherits IXTETOR9133A

    Protected Overrides ReadOnly Property ParaCount As Integer
        Get
            Return 26
        End Get
    End Property
End Class
