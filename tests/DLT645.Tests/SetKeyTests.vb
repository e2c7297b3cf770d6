Imports DLT645规约电能表抄表模拟软件

''' <summary>密码设置 (FrmSetKey): the level-2 password changed with the right old one, refused with a wrong one.</summary>
<Collection("Meter line")>
Public Class SetKeyTests
    Private Shared Function SetLevel2(ByVal f As FrmSetKey, ByVal oldKey As String, ByVal newKey As String) As String
        f.Controls.Find("CmbOldPower2", True)(0).Text = "2"
        f.Controls.Find("TxtOldKey2", True)(0).Text = oldKey
        f.Controls.Find("CmbNewPower2", True)(0).Text = "2"
        f.Controls.Find("TxtNewKey2", True)(0).Text = newKey
        CType(f.Controls.Find("BtnSet2", True)(0), Button).PerformClick()
        Return f.LblInf.Text
    End Function

    <Fact>
    Public Sub PasswordSetOnlyWithTheOldOne()
        Connect()
        Dim f As FrmSetKey = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmSetKey)
        Assert.Equal("等级2设置失败", SetLevel2(f, "111111", "123456"))
        Assert.Equal("等级2设置成功", SetLevel2(f, "000000", "123456"))
        Assert.Equal("等级2设置成功", SetLevel2(f, "123456", "000000"))
        f.Close()
    End Sub
End Class
