''' <summary>
''' Fills a combo box with the DL/T 645-2007 and DL/T 645-1997 protocol editions and preselects
''' 2007. On button press, choosing 2007 opens the connection form and closes this one.
''' </summary>
Public Class FrmDLTSelect

    Private Sub FrmDLTSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CmbXYSelect.Items.Clear()
        Me.CmbXYSelect.Items.Add("DL/T 645-2007")
        Me.CmbXYSelect.Items.Add("DL/T 645-1997")
        Me.CmbXYSelect.SelectedIndex = 0
    End Sub

    Private Sub CmbXYSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbXYSelect.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Matches the displayed text, so these case labels must stay identical to the strings
        ' added on load.
        Select Case Me.CmbXYSelect.Text

            Case "DL/T 645-2007"
                Call FrmConnect.Show()
                Call Me.Close()

            Case "DL/T 645-1997"

            Case Else
        End Select
    End Sub
End Class
