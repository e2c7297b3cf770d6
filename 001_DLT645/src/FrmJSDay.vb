''' <summary>
''' 结算日: opened from the hidden menu item of the same name. No frame builder or table of the
''' program holds anything for it, so it only shows its caption.
''' </summary>
Public Class FrmJSDay

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
