Imports System.Reflection
Imports ProductTesting

''' <summary>
''' The account stand-in (stubs/account/account_service.py) on a free port, with its own users file
''' (test / 123456), and the program's service setting pointed at it.
''' </summary>
Public Class AccountService
    Implements IDisposable
    Public ReadOnly Url As String
    Public ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "account-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Proc As Process

    Public Sub New()
        Me.New("1.0.0.0")
    End Sub

    Friend Sub New(version As String)
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start() : Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        IO.Directory.CreateDirectory(Dir)
        ResetUsers()
        Dim script = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(script, "stubs", "account", "account_service.py"))
            script = IO.Path.GetDirectoryName(script.TrimEnd("/"c))
        Loop
        script = IO.Path.Combine(script, "stubs", "account", "account_service.py")
        Proc = Process.Start(New ProcessStartInfo("python3", $"""{script}"" --port {port} --users ""{Dir}/users.txt"" --version {version}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Proc.StandardOutput.ReadLine() ' printed once it listens
        Url = $"http://127.0.0.1:{port}/Service.asmx"
        ProductTesting.My.MySettings.Default("Main_UpdateService1_Service") = Url
        LocalData.service.Url = Url
    End Sub

    Public Sub ResetUsers()
        IO.File.WriteAllText(IO.Path.Combine(Dir, "users.txt"), "test" & vbTab & "123456" & vbLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
        Proc.WaitForExit()
    End Sub
End Class

''' <summary>
''' The main window as a user reaches it: FrmLogin, then FrmDetails and its menus. All run on one UI
''' thread, so the forms' default instances are the same from test to test.
''' </summary>
<Collection("LocalData")>
Public Class MainWindowTests
    Implements IClassFixture(Of AccountService)

    Private ReadOnly Svc As AccountService

    Public Sub New(svc As AccountService)
        Me.Svc = svc
        LocalData.service.Url = svc.Url
    End Sub

#Region "helpers"
    Private Shared ReadOnly Work As New Concurrent.BlockingCollection(Of Action)

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPArray, ArraySubType:=Runtime.InteropServices.UnmanagedType.LPStr)> argv() As String) As Integer
    End Function

    ''' <summary>
    ''' Mono takes Application.StartupPath from the process's first argument, which under the test
    ''' host is the host's folder. The program reads data.mdb, Test.mdb, UpdateList.xml and its art
    ''' from its startup folder, so the program's exe beside the tests is made that argument, and
    ''' LocalData's connection made again if it was made before.
    ''' </summary>
    Shared Sub New()
        mono_runtime_set_main_args(1, {New Uri(GetType(FrmDetails).Assembly.CodeBase).LocalPath})
        Dim constr = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & Application.StartupPath.Trim & "\Test.mdb"
        If LocalData.ConstrTest <> constr Then
            LocalData.ConstrTest = constr
            LocalData.con = Activator.CreateInstance(LocalData.con.GetType(), constr)
        End If
        Dim th As New Threading.Thread(Sub()
                                           For Each a In Work.GetConsumingEnumerable()
                                               a()
                                           Next
                                       End Sub) With {.IsBackground = True}
        th.SetApartmentState(Threading.ApartmentState.STA)
        th.Start()
    End Sub

    ''' <summary>Runs body on the UI thread and rethrows what it threw.</summary>
    Private Shared Sub Ui(body As Action)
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

    ''' <summary>
    ''' Runs act; each modal window that opens meanwhile (message box, dialog) is handed in turn to
    ''' the next answer, else closed. Returns the message (or title) of each.
    ''' </summary>
    Private Shared Function Dialogs(act As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String), handled As New HashSet(Of Form), closed As New Dictionary(Of Form, Integer)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso handled.Add(f) Then
                                       Dim msg = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(If(msg Is Nothing, f.Text, CStr(msg.GetValue(f))))
                                       Dim answer As Action(Of Form) = If(seen.Count <= answers.Length, answers(seen.Count - 1), Sub(x) x.Close())
                                       If seen.Count > answers.Length Then closed(f) = 0
                                       f.BeginInvoke(Sub() answer(f))
                                   ElseIf f.Modal AndAlso closed.ContainsKey(f) Then
                                       ' A box still up a second after it was closed is closed again (one hung a run under Mono).
                                       closed(f) += 1
                                       If closed(f) Mod 20 = 0 Then f.BeginInvoke(Sub() f.Close())
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Shared Function Login(user As String, pwd As String) As List(Of String)
        Dim f As New FrmLogin
        f.Show()
        f.TxtUserName.Text = user
        f.TxtPassword.Text = pwd
        LocalData.con.Close() ' FrmDetails_Load opens it
        Return Dialogs(Sub() f.ButnLogin.PerformClick())
    End Function

    ''' <summary>The default FrmDetails, as FrmLogin shows it.</summary>
    Private Shared Function Details() As FrmDetails
        If Not ProductTesting.My.MyProject.Forms.FrmDetails.Visible Then Login("test", "123456")
        Return ProductTesting.My.MyProject.Forms.FrmDetails
    End Function
#End Region

    <Fact>
    Public Sub LoginRefusesAWrongPasswordThenOpensTheCatalogue()
        Ui(Sub()
               LocalData.UserName = ""
               Assert.Equal({"用户名或密码错误，请重新输入"}, Login("test", "111111"))
               Assert.Equal("", LocalData.UserName)
               Assert.Empty(Login("test", "123456"))
               Assert.Equal("test", LocalData.UserName)
               Assert.Equal("123456", LocalData.UserPassword)
               Assert.False(LocalData.IsCustomer)
               Assert.True(ProductTesting.My.MyProject.Forms.FrmDetails.Visible)
               Assert.True(ProductTesting.My.MyProject.Forms.FrmDetails.TmodiPwd.Available)
           End Sub)
    End Sub

    <Fact>
    Public Sub LoginSaysWhenTheServiceCannotBeReached()
        Ui(Sub()
               LocalData.service.Url = "http://127.0.0.1:9/Service.asmx"
               Dim seen = Login("test", "123456")
               Assert.StartsWith("无法连接服务器", seen.Single())
           End Sub)
    End Sub

    <Fact>
    Public Sub CatalogueShowsSeriesAndProductsOnEachTab()
        Ui(Sub()
               Dim d = Details()
               For Each i In {1, 2, 3, 4, 5, 0}
                   d.TXTXMK.SelectedIndex = i
                   Assert.Same(d.TXTXMK.TabPages(i), d.TVDCYB.Parent)
                   Assert.NotEmpty(d.TVDCYB.Nodes)
                   Assert.All(d.TVDCYB.Nodes.Cast(Of TreeNode), Sub(n) Assert.NotEmpty(n.Nodes))
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub SelectingAProductShowsItsDetails()
        Ui(Sub()
               Dim d = Details()
               d.TXTXMK.SelectedIndex = 0
               Dim node = d.TVDCYB.Nodes(0).Nodes(0)
               d.TVDCYB.SelectedNode = node
               Dim row = New WorkLogic().DataQuery("select * from 产品列表 where 产品ID='" & node.Tag & "'").Rows(0)
               Assert.Equal("    " & row("简要说明").ToString.Trim, d.Label1.Text)
               Assert.Equal(Not IsDBNull(row("外网网址")), d.LblDetails.Visible)
               Assert.Equal(Not IsDBNull(row("说明书")), d.LblSM.Visible)
               Assert.NotNull(d.PictureBox1.Image)
               Assert.Equal(node.Tag, LocalData.EquipData.ModID)
           End Sub)
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesAMismatchThenTheNewOneLogsIn()
        Try
            Ui(Sub()
                   Dim d = Details()
                   Dim seen = Dialogs(Sub() d.TmodiPwd.PerformClick(),
                                      Sub(f)
                                          Dim c = DirectCast(f, FrmChgPass)
                                          c.TxtOldPassword.Text = "123456"
                                          c.TxtNewPasswordA.Text = "654321"
                                          c.TxtNewPasswordB.Text = "654320"
                                          c.ButnComplete.PerformClick()
                                          c.TxtNewPasswordB.Text = "654321"
                                          c.ButnComplete.PerformClick()
                                          c.Close()
                                      End Sub)
                   Assert.Equal({"密码修改", "两次输入密码不一致，请检查", "密码修改成功，请退出系统重新登陆"}, seen)
                   Assert.Equal({"用户名或密码错误，请重新输入"}, Login("test", "123456"))
                   Assert.Empty(Login("test", "654321"))
                   Assert.Equal("654321", LocalData.UserPassword)
               End Sub)
        Finally
            Svc.ResetUsers()
        End Try
    End Sub

    <Fact>
    Public Sub FindPasswordShowsWhatTheServiceAnswers()
        Ui(Sub()
               Dim d = Details()
               Dim seen = Dialogs(Sub() d.TfindPWD.PerformClick(),
                                  Sub(f)
                                      DirectCast(f, FrmFindPwd).ButnComplete.PerformClick()
                                      f.Close()
                                  End Sub)
               Assert.Equal({"找回密码", "您的密码是：123456"}, seen)
           End Sub)
    End Sub

    <Fact>
    Public Sub ImprovePlanSendsItsFields()
        Ui(Sub()
               Dim d = Details()
               Dim seen = Dialogs(Sub() d.ToolStripMenuItem5.PerformClick(),
                                  Sub(f)
                                      Dim p = DirectCast(f, FrmImprovePlan)
                                      p.TxtPlan.Text = "试用MODBUS48"
                                      p.TxtContact.Text = "张三"
                                      p.TxtTel.Text = "13800000001"
                                      p.TxtEmail.Text = "zs@example.com"
                                      p.ButnComplete.PerformClick()
                                  End Sub)
               Assert.Equal({"参加体验计划", "提交成功，感谢您参加体验计划"}, seen)
               Assert.Equal("test" & vbTab & "试用MODBUS48" & vbTab & "13800000001" & vbTab & "zs@example.com" & vbTab & "张三",
                            IO.File.ReadAllLines(IO.Path.Combine(Svc.Dir, "improveplan.txt")).Last())
           End Sub)
    End Sub

    <Fact>
    Public Sub UpgradeCheckComparesUpdateListWithTheService()
        Ui(Sub()
               Dim d = Details()
               Assert.Equal({"已更新至最高版本！"}, Dialogs(Sub() d.在线升级ToolStripMenuItem.PerformClick()))
               Using newer As New AccountService("1.0.0.1")
                   ' Cancelled, so the updater is not started and the program goes on.
                   Assert.Equal({"有新版本，是否更新？"}, Dialogs(Sub() d.在线升级ToolStripMenuItem.PerformClick()))
               End Using
           End Sub)
    End Sub

    <Fact>
    Public Sub HistoryQueriesExportsAndDeletesWithTheFilter()
        Dim xls = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Ui(Sub()
               LocalData.con.Close()
               LocalData.con.Open()
               Dim Logic As New WorkLogicTest
               Logic.CmdExecute("drop table if exists HISTEST")
               LocalData.UserName = "test"
               LocalData.EquipData.ModName = "HISTEST"
               LocalData.CreateTestSaveTable("通讯类型,通讯方式,地址,采集时间,电压")
               Dim today = Now.ToString("yyyy-MM-dd"), yesterday = Now.AddDays(-1).ToString("yyyy-MM-dd")
               For Each r In {({"1", "1", today & " 00:10:00"}), ({"2", "2", today & " 00:20:00"}), ({"3", "2", today & " 00:30:00"}), ({"4", "1", yesterday & " 10:00:00"})}
                   Logic.CmdExecute($"insert into HISTEST values('{r(0)}','串口','9600,n,8,1','{r(1)}','{r(2)}','220.1')")
               Next
               Dim h As New FrmHis
               h.Show()
               h.CheckBox1.Checked = True ' today, hour 0 to now
               h.BtnQuery.PerformClick()
               Assert.Equal(3, h.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
               Assert.False(h.DataGridView1.Columns(0).Visible)

               h.SaveFileDialog1.FileName = xls
               Dialogs(Sub() h.BtnExcel.PerformClick(), Sub(f) DirectCast(f.AcceptButton, Button).PerformClick())
               Using fs = IO.File.OpenRead(xls)
                   Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
                   ' One sheet per address, in the order the newest-first query meets them.
                   Assert.Equal({"地址2", "地址1"}, {wb.GetSheetAt(0).SheetName, wb.GetSheetAt(1).SheetName})
                   Assert.Equal("地址", wb.GetSheetAt(0).GetRow(0).GetCell(3).StringCellValue)
                   Assert.Equal(today & " 00:30:00", wb.GetSheetAt(0).GetRow(1).GetCell(4).StringCellValue)
                   Assert.Equal({2, 1}, {wb.GetSheetAt(0).LastRowNum, wb.GetSheetAt(1).LastRowNum})
               End Using

               h.CheckBox2.Checked = True
               h.TxtAddr.Text = "2"
               Dialogs(Sub() h.Button1.PerformClick(), Sub(f) f.DialogResult = DialogResult.Yes)
               Assert.Equal(0, Logic.DataQuery("select * from HISTEST where 地址='2'").Rows.Count)
               Assert.Equal(2, Logic.DataQuery("select * from HISTEST").Rows.Count)
               h.Close()
           End Sub)
        IO.File.Delete(xls)
    End Sub

    <Fact>
    Public Sub SetPort208CancelKeepsParityDataAndStopBits()
        Ui(Sub()
               LocalData.EquipData.ModBtlstr = "1200,9600"
               LocalData.EquipData.ModbtlIndex = 1
               LocalData.EquipData.ModVerfyStr = "e,8,1;n,8,2"
               Dim f As New FrmSetPort208
               f.Show()
               f.Button2.PerformClick()
               Assert.Equal("e,8,1", LocalData.ComSettings)
           End Sub)
    End Sub
End Class
