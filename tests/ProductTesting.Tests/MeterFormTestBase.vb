Imports System.Reflection
Imports ProductTesting

''' <summary>
''' Helpers for the meter test forms (FrmDMSD, FrmDTSD2063000, FrmEDAZL, FrmHBDMSD60) on top of the
''' shared DeviceFixture: the form opened as FrmDetails.InitEquip opens it, on a UI thread of its own,
''' its message boxes noted and closed, its buttons pressed on their own tab pages.
''' </summary>
Public MustInherit Class MeterFormTestBase

    Private Shared ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Shared Closer As Timer
    ''' <summary>The texts of the message boxes closed since the form was opened.</summary>
    Protected Shared ReadOnly Messages As List(Of String) = DeviceFixture.Messages

    Shared Sub New()
        Dim th As New Threading.Thread(Sub()
                                           For Each a In Work.GetConsumingEnumerable()
                                               a()
                                           Next
                                       End Sub) With {.IsBackground = True}
        th.SetApartmentState(Threading.ApartmentState.STA)
        th.Start()
    End Sub

    ''' <summary>Runs body on the UI thread and rethrows what it threw.</summary>
    Protected Shared Sub Ui(body As Action)
        Dim done As New Threading.ManualResetEventSlim, err As Exception = Nothing
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Protected Shared Function WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 8000) As Boolean
        Return DeviceFixture.WaitFor(cond, ms)
    End Function

    ''' <summary>The device stand-in (DeviceFixture) with the given devices; Dispose stops it.</summary>
    Protected Class Devices
        Inherits DeviceFixture
        Public Sub New(ParamArray devs() As String)
            MyBase.New(devs)
        End Sub
    End Class

    ''' <summary>
    ''' Loads the product's catalogue row into LocalData.EquipData as FrmDetails.InitEquip does, opens
    ''' Test.mdb as FrmDetails_Load does, and shows a new form of type T (its Load opens the link).
    ''' </summary>
    Protected Shared Function Open(Of T As {Form, New})(shortName As String) As T
        DeviceFixture.OpenProduct(shortName)
        LocalData.CommandName = ""
        Messages.Clear()
        If Closer Is Nothing Then
            ' message boxes and dialogs the program opens are noted and closed
            Closer = New Timer With {.Interval = 50}
            AddHandler Closer.Tick, Sub()
                                        For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not x.InvokeRequired).ToList()
                                            Dim txt = m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                            Messages.Add(If(txt Is Nothing, m.Text, CStr(txt.GetValue(m))))
                                            m.Close()
                                        Next
                                    End Sub
            Closer.Start()
        End If
        Dim f As New T
        f.Show()
        CType(f.Controls.Find("TxtPause", True)(0), TextBox).Text = "0" ' no extra pause between request and reply
        Return f
    End Function

    ''' <summary>
    ''' Brings the button's tab pages to the front, as a user would, and clicks it (a button on a
    ''' page not shown can't be clicked).
    ''' </summary>
    Protected Shared Sub Press(b As Button)
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage AndAlso TypeOf c.Parent Is TabControl Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        b.PerformClick()
    End Sub

    ''' <summary>Value column of the row named name in a parameter list.</summary>
    Protected Shared Function Value(lv As ListView, name As String) As String
        For Each it As ListViewItem In lv.Items
            If it.SubItems.Count > 2 AndAlso it.SubItems(1).Text = name Then Return it.SubItems(2).Text
        Next
        Return Nothing
    End Function

    Protected Shared Function Rows(sql As String) As DataTable
        Return New WorkLogicTest().DataQuery(sql)
    End Function

    Protected Shared Function Field(f As Form, name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Protected Shared Sub Invoke(f As Form, method As String)
        f.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub
End Class
