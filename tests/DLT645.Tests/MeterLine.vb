Imports System.Net
Imports System.Net.Sockets
Imports DLT645规约电能表抄表模拟软件

''' <summary>
''' What every test of part 001 stands on: the device stand-in (stubs/devices/devsim.py) running
''' one DL/T645-2007 meter, 000000000001 at 2400 e,8,1, behind the serial stand-in, and the
''' program's database (StartupPath\Data\Data.mdb), made anew from Data.sql for the run.
''' Other runs of these tests may go on at the same time on the machine, so each run has a port
''' of its own and its own folder: Mono takes Application.StartupPath from the process's first
''' argument, the shared test host's folder, so the program beside the tests is made that argument.
''' </summary>
Public Class MeterLine
    Implements IDisposable

    Public Shared Port As Integer
    Public Const Meter As String = "000000000001"
    Private ReadOnly Sim As Process

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(argc As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPArray, ArraySubType:=Runtime.InteropServices.UnmanagedType.LPStr)> argv() As String) As Integer
    End Function

    Public Sub New()
        mono_runtime_set_main_args(1, {New Uri(GetType(WorkLogic).Assembly.CodeBase).LocalPath})
        Dim Root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(Root, "stubs", "devices"))
            Root = IO.Path.GetDirectoryName(Root.TrimEnd("/"c))
        Loop
        ' The first port of 18851-18899 that no other run holds (18850 is left to runs of the
        ' earlier fixture, which took it without looking).
        Port = Enumerable.Range(18851, 49).First(Function(p)
                                                     Try
                                                         Dim l As New TcpListener(IPAddress.Loopback, p)
                                                         l.Start()
                                                         l.Stop()
                                                         Return True
                                                     Catch ex As SocketException
                                                         Return False
                                                     End Try
                                                 End Function)
        Sim = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" DLT645@1 --serial-port {1} --quiet", IO.Path.Combine(Root, "stubs", "devices", "devsim.py"), Port)) With {.UseShellExecute = False})
        Dim Deadline As DateTime = Now.AddSeconds(30)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > Deadline Or Sim.HasExited Then Throw New InvalidOperationException("devsim did not start on port " & Port, ex)
                Threading.Thread.Sleep(100)
            End Try
        Loop
        Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & Port)
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Data", "Data.mdb"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Sim.HasExited Then Sim.Kill()
        Sim.WaitForExit()
    End Sub
End Class

<CollectionDefinition("Meter line")>
Public Class MeterLineCollection
    Implements ICollectionFixture(Of MeterLine)
End Class

''' <summary>Running the program's forms as a user would.</summary>
Friend Module UI
    ''' <summary>Shows the form and lets it settle before a test clicks on it.</summary>
    Function Shown(Of T As Form)(ByVal f As T) As T
        f.Show()
        Assert.True(Pump(Function() f.Visible And f.IsHandleCreated, 30), f.Name & " did not come up")
        Pump(Function() False, 0.2)
        Return f
    End Function

    ''' <summary>Lets the forms' timers and replies run until done() holds (or the time is up).</summary>
    Function Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 20) As Boolean
        Dim Deadline As DateTime = Now.AddSeconds(seconds)
        Do Until done()
            If Now > Deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs act while every message box it shows is answered (OK/Yes, or the given answer);
    ''' returns their texts.
    ''' </summary>
    Function Answering(ByVal act As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim Texts As New List(Of String)
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                       Texts.Add(MessageText(f))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        T.Start()
        Try
            act()
        Finally
            T.Stop()
        End Try
        Return Texts
    End Function

    Private Function MessageText(ByVal box As Form) As String
        For Each fi In box.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.Contains("text") Then Return CStr(fi.GetValue(box))
        Next
        Return box.Text
    End Function

    ''' <summary>FrmMain as My.Application starts it, then 2007 in FrmDLTSelect, 确认 in FrmConnect.</summary>
    Sub Connect()
        Dim f As FrmConnect = Shown(DLT645规约电能表抄表模拟软件.My.MyProject.Forms.FrmConnect)
        f.CmbBtl.Text = "2400"
        f.CmbGS.SelectedIndex = 2
        f.BtnCancel.PerformClick()
    End Sub
End Module
