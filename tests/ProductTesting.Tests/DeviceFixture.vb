Imports System.Data
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports ProductTesting

''' <summary>
''' Shared by the test-form tests: starts the device stand-in (stubs/devices/devsim.py) with the
''' given devices (e.g. "MODBUS48@1", "MODBUS48@5:2400:e", "--tcp", "127.0.0.1:17050") on a free
''' port, and points the serial stand-in at it (environment variable SerialDeviceHost, which wins
''' over app.config). Dispose ends devsim. The shared helpers open a product's form the way
''' FrmDetails.InitEquip does and drive it as a user would.
''' </summary>
Public Class DeviceFixture
    Implements IDisposable

    ''' <summary>Where the program and its data.sql/Test.sql are (the test output folder).</summary>
    Public Shared ReadOnly Dir As String = IO.Path.GetDirectoryName(New Uri(GetType(WorkLogic).Assembly.CodeBase).LocalPath)
    Private Const Jet As String = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source="

    Public ReadOnly Port As Integer
    Private ReadOnly Proc As Process

    ''' <summary>The texts of the modal boxes (MessageBox, InputBox, dialogs) answered so far.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' How the next modal boxes are answered: "Yes" for a Yes/No box, or the text an InputBox gets;
    ''' Nothing closes them. OnModal, when set, sees each dialog form first.
    ''' </summary>
    Public Shared Answer As String
    Public Shared OnModal As Action(Of Form)
    ''' <summary>Set while a test answers its dialogs itself.</summary>
    Public Shared Paused As Boolean
    Private Shared Closer As Timer

    Public Sub New(ParamArray args() As String)
        Port = FreePort()
        Dim root As String = Dir
        Do Until IO.File.Exists(IO.Path.Combine(root, "stubs", "devices", "devsim.py"))
            root = IO.Path.GetDirectoryName(root)
        Loop
        Dim psi As New ProcessStartInfo("python3")
        psi.Arguments = """" & IO.Path.Combine(root, "stubs", "devices", "devsim.py") & """ --quiet --serial-port " & Port & " " & String.Join(" ", args)
        psi.UseShellExecute = False
        Proc = Process.Start(psi)
        Dim until As Date = Now.AddSeconds(10)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > until Then Throw New TimeoutException("devsim did not start")
                Threading.Thread.Sleep(100)
            End Try
        Loop
        Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & Port)
        Messages.Clear()
        Answer = Nothing
        OnModal = Nothing
        ' ticks on the test's thread, also while a modal box pumps it; made anew for each test, as
        ' a test may run on another thread than the last (and thread ids are reused)
        If Closer IsNot Nothing Then Closer.Dispose()
        Closer = New Timer With {.Interval = 50}
        AddHandler Closer.Tick, AddressOf AnswerModal
        Closer.Start()
    End Sub

    Private Shared Sub AnswerModal(sender As Object, e As EventArgs)
        If Paused Then Return
        For Each m As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not x.InvokeRequired).ToList()
            If OnModal IsNot Nothing Then OnModal(m)
            Dim txt As FieldInfo = m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(txt Is Nothing, m.Text, CStr(txt.GetValue(m))))
            Dim box As TextBox = m.Controls.OfType(Of TextBox).FirstOrDefault()
            If Answer IsNot Nothing AndAlso box IsNot Nothing Then
                box.Text = Answer
                m.DialogResult = DialogResult.OK
            ElseIf Answer = "Yes" Then
                m.DialogResult = DialogResult.Yes
            Else
                m.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SerialDeviceHost", Nothing)
        Closer.Stop()
        If Not Proc.HasExited Then Proc.Kill()
        Proc.WaitForExit()
    End Sub

    ''' <summary>Each device that reports by itself sends its report (devsim's SIGUSR1).</summary>
    Public Sub Report()
        Process.Start("kill", "-USR1 " & Proc.Id).WaitForExit()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>
    ''' Sets LocalData.EquipData from the product's 产品列表 row as InitEquip does, and opens
    ''' LocalData.con on Test.mdb as FrmDetails_Load does. Then the test creates and shows the form.
    ''' </summary>
    Public Shared Sub OpenProduct(ShortName As String)
        ' The forms open data.mdb and Test.mdb beside Application.StartupPath, which under the test
        ' host is the host's folder, so this build's data.sql and Test.sql are put there first.
        For Each f In {"data.sql", "Test.sql"}
            Dim target As String = IO.Path.Combine(Application.StartupPath, f)
            If Not IO.File.Exists(target) OrElse IO.File.ReadAllText(target) <> IO.File.ReadAllText(IO.Path.Combine(Dir, f)) Then
                IO.File.Copy(IO.Path.Combine(Dir, f), target, True)
                IO.File.SetLastWriteTimeUtc(target, Date.UtcNow) ' newer than the .mdb: it is made anew
            End If
        Next
        LocalData.ConstrTest = Jet & Application.StartupPath & "\Test.mdb"
        If LocalData.con IsNot Nothing Then LocalData.con.Close()
        LocalData.con = Activator.CreateInstance(GetType(WorkLogic).Assembly.GetType("System.Data.OleDb.OleDbConnection"), LocalData.ConstrTest)
        LocalData.con.Open()
        Dim Row As DataRow = New WorkLogic().DataQuery("select * from 产品列表 where 产品名称简称='" & ShortName & "'").Rows(0)
        With LocalData.EquipData
            .ModID = Row("产品ID").ToString.Trim
            .ModName = Row("产品名称简称").ToString.Trim
            .ModRealName = Row("产品名称").ToString.Trim
            .ModBtlstr = Row("波特率组合").ToString.Trim
            .ModBtlStrSearch = Row("搜索波特率").ToString.Trim
            .ModbtlIndex = Row("波特率默认值")
            .ModVerfyStr = Row("校验位组合").ToString.Trim
            .ModVerfyStrSearch = Row("搜索校验").ToString.Trim
            .ModVerfyIndex = Row("校验位默认值")
            .ModProtrolstr = Row("通讯方式组合").ToString.Trim
            .ModProtrolIndex = Row("通讯方式默认值")
        End With
    End Sub

    ''' <summary>Pumps the UI until the condition holds or the time is up.</summary>
    Public Shared Function WaitFor(Cond As Func(Of Boolean), Optional ms As Integer = 8000) As Boolean
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            If Cond() Then Return True
            If Now > until Then Return False
            Threading.Thread.Sleep(20)
        Loop
    End Function

    ''' <summary>A control or component field of the form by its designer name.</summary>
    Public Shared Function Ctl(Of T)(f As Form, Name As String) As T
        Return CType(f.GetType().GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f), T)
    End Function

    ''' <summary>
    ''' Raises an event of a control or timer as the user (or the clock) would, through its protected
    ''' On... method, so the form's own join (Handles) is what runs: Fire(BtnManual, "Click").
    ''' </summary>
    Public Shared Sub Fire(Target As Object, EventName As String, Optional e As EventArgs = Nothing)
        If e Is Nothing Then
            If EventName = "LinkClicked" Then
                e = New LinkLabelLinkClickedEventArgs(CType(Target, LinkLabel).Links(0))
            Else
                e = EventArgs.Empty
            End If
        End If
        Target.GetType().GetMethod("On" & EventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, New Object() {e})
    End Sub

    ''' <summary>The port closed and opened again at the line a user picks for it.</summary>
    Public Shared Sub Reopen(frm As Form, baud As Integer, settings As String)
        Fire(Ctl(Of Object)(frm, "ButnStop"), "Click")
        LocalData.P_BTL = baud
        LocalData.ComSettings = settings
        Fire(Ctl(Of Object)(frm, "ButnStartServe"), "Click")
    End Sub

End Class
