Imports System.Reflection
Imports ProductTesting

''' <summary>
''' Helpers for the meter test forms (FrmDMSD, FrmDTSD2063000, FrmEDAZL, FrmHBDMSD60): the device
''' stand-in (stubs/devices/devsim.py) on a port of its own, the form opened as FrmDetails.InitEquip
''' opens it (the product's catalogue row in LocalData.EquipData, Test.mdb open), and a UI thread
''' that pumps while a test waits for what the device answered.
''' </summary>
Public MustInherit Class MeterFormTestBase

    Private Shared ReadOnly Dir As String = IO.Path.GetDirectoryName(New Uri(GetType(WorkLogic).Assembly.CodeBase).LocalPath)
    Private Const Jet As String = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source="
    Private Shared ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Shared NextPort As Integer = 17700
    Private Shared Closer As Timer
    ''' <summary>The texts of the message boxes closed since the form was opened.</summary>
    Protected Shared ReadOnly Messages As New List(Of String)

    Shared Sub New()
        Dim th As New Threading.Thread(Sub()
                                           For Each a In Work.GetConsumingEnumerable()
                                               a()
                                           Next
                                       End Sub) With {.IsBackground = True}
        th.SetApartmentState(Threading.ApartmentState.STA)
        th.Start()
    End Sub

    Private Class CatalogueLogic
        Inherits WorkLogic
        Sub New()
            Constr = Jet & Dir & "\data.mdb"
        End Sub
    End Class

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

    ''' <summary>Pumps the UI until cond holds (or the time is up); returns cond.</summary>
    Protected Shared Function WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 8000) As Boolean
        Dim t = Now.AddMilliseconds(ms)
        Do Until cond() OrElse Now > t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return cond()
    End Function

    ''' <summary>
    ''' The device stand-in with the given devices (devsim.py syntax) on a fresh port; the serial
    ''' stand-in finds it through SerialDeviceHost. Dispose stops it.
    ''' </summary>
    Protected Class Devices
        Implements IDisposable
        Private ReadOnly Proc As Process

        Public Sub New(ParamArray devs() As String)
            Dim port = Threading.Interlocked.Increment(NextPort)
            Dim root = AppDomain.CurrentDomain.BaseDirectory
            Do Until IO.File.Exists(IO.Path.Combine(root, "stubs", "devices", "devsim.py"))
                root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
            Loop
            Dim cmd = $"""{IO.Path.Combine(root, "stubs", "devices", "devsim.py")}"" {String.Join(" ", devs)} --serial-port {port}"
            Dim log = Environment.GetEnvironmentVariable("FDM_DEVLOG") ' a folder for the stand-in's frame log
            If log Is Nothing Then
                Proc = Process.Start(New ProcessStartInfo("python3", cmd & " --quiet") With {.UseShellExecute = False})
            Else
                Proc = Process.Start(New ProcessStartInfo("sh", $"-c ""exec python3 {cmd.Replace("""", "")} > {log}/devsim{port}.log 2>&1""") With {.UseShellExecute = False})
            End If
            Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & port)
            Dim ok = False
            For i = 1 To 100
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                        ok = True
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(50)
                End Try
            Next
            Assert.True(ok, "device stand-in did not start")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Proc.Kill()
            Proc.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' Loads the product's catalogue row into LocalData.EquipData as FrmDetails.InitEquip does, opens
    ''' Test.mdb as FrmDetails_Load does, and shows a new form of type T (its Load opens the link).
    ''' </summary>
    Protected Shared Function Open(Of T As {Form, New})(shortName As String) As T
        Dim row As DataRow = New CatalogueLogic().DataQuery("select * from 产品列表 where 产品名称简称='" & shortName & "'").Rows(0)
        With LocalData.EquipData
            .ModID = row("产品ID").ToString.Trim
            .ModName = row("产品名称简称").ToString.Trim
            .ModRealName = row("产品名称").ToString.Trim
            .ModBtlstr = row("波特率组合").ToString.Trim
            .ModBtlStrSearch = row("搜索波特率").ToString.Trim
            .ModbtlIndex = row("波特率默认值")
            .ModVerfyStr = row("校验位组合").ToString.Trim
            .ModVerfyStrSearch = row("搜索校验").ToString.Trim
            .ModVerfyIndex = row("校验位默认值")
            .ModProtrolstr = row("通讯方式组合").ToString.Trim
            .ModProtrolIndex = row("通讯方式默认值")
        End With
        LocalData.ConstrTest = Jet & Dir & "\Test.mdb"
        If LocalData.con IsNot Nothing Then LocalData.con.Close()
        LocalData.con = Activator.CreateInstance(GetType(WorkLogic).Assembly.GetType("System.Data.OleDb.OleDbConnection"), LocalData.ConstrTest)
        LocalData.con.Open()
        LocalData.CommandName = ""
        Messages.Clear()
        If Closer Is Nothing Then
            ' message boxes and dialogs the program opens are noted and closed
            Closer = New Timer With {.Interval = 50}
            AddHandler Closer.Tick, Sub()
                                        For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                            Dim txt = m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                            Messages.Add(If(txt Is Nothing, m.Text, CStr(txt.GetValue(m))))
                                            m.Close()
                                        Next
                                    End Sub
            Closer.Start()
        End If
        Dim f As New T
        f.Show()
        Ctl(Of TextBox)(f, "TxtPause").Text = "0"
        Return f
    End Function

    ''' <summary>The form's control of that name (controls are Friend to the program).</summary>
    Protected Shared Function Ctl(Of C As Control)(f As Form, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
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

    Protected Shared Sub Click(f As Form, name As String)
        Dim c = f.Controls.Find(name, True)(0)
        If TypeOf c Is Button Then
            CType(c, Button).PerformClick()
        Else
            ' link labels and others: the handler the program joined to the control
            Dim m = f.GetType().GetMethod(name & If(TypeOf c Is LinkLabel, "_LinkClicked", "_Click"), BindingFlags.NonPublic Or BindingFlags.Instance)
            m.Invoke(f, {c, If(TypeOf c Is LinkLabel, New LinkLabelLinkClickedEventArgs(Nothing), EventArgs.Empty)})
        End If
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
