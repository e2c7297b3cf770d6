' Stand-in for Sunisoft.IrisSkin.SkinEngine, a third-party skin renderer that can't be had here.
' It holds the properties the designers set and draws nothing: the forms keep their plain look.
Namespace Global.Sunisoft.IrisSkin
    Public Class SkinEngine
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property SkinFile As String
        Public Property SerialNumber As String
        Public Property __DrawButtonFocusRectangle As Boolean
        Public Property DisabledButtonTextColor As System.Drawing.Color
        Public Property DisabledMenuFontColor As System.Drawing.Color
        Public Property InactiveCaptionColor As System.Drawing.Color
    End Class
End Namespace
