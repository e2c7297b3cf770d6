Imports System.Net.Sockets
Imports DLT645规约电能表抄表模拟软件

''' <summary>
''' What every test of part 001 stands on: the device stand-in (stubs/devices/devsim.py) running
''' one DL/T645-2007 meter, 000000000001 at 2400 e,8,1, behind the serial stand-in, and the
''' program's database. Under the test host Application.StartupPath is the host's own folder, so
''' the "Data" folder the program opens there (StartupPath\Data\Data.mdb) is linked to the one the
''' build put beside the program in the test output, for the run.
''' </summary>
Public Class MeterLine
    Implements IDisposable

    Public Const Port As Integer = 18850
    Public Const Meter As String = "000000000001"
    Private ReadOnly Sim As Process
    Private ReadOnly DataLink As String = IO.Path.Combine(Application.StartupPath, "Data")

    Public Sub New()
        Dim Root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(Root, "stubs", "devices"))
            Root = IO.Path.GetDirectoryName(Root.TrimEnd("/"c))
        Loop
        Sim = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" DLT645@1 --serial-port {1} --quiet", IO.Path.Combine(Root, "stubs", "devices", "devsim.py"), Port)) With {.UseShellExecute = False})
        Dim Deadline As DateTime = Now.AddSeconds(10)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > Deadline Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
        Environment.SetEnvironmentVariable("SerialDeviceHost", "127.0.0.1:" & Port)
        Dim Data As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        If IO.Directory.Exists(DataLink) Then IO.Directory.Delete(DataLink)
        Process.Start("ln", String.Format("-s ""{0}"" ""{1}""", Data, DataLink)).WaitForExit()
        IO.File.Delete(IO.Path.Combine(Data, "Data.mdb"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Sim.HasExited Then Sim.Kill()
        Sim.WaitForExit()
        IO.File.Delete(DataLink)
    End Sub
End Class

<CollectionDefinition("Meter line")>
Public Class MeterLineCollection
    Implements ICollectionFixture(Of MeterLine)
End Class

''' <summary>Running the program's forms as a user would.</summary>
Friend Module UI
    ''' <summary>Lets the forms' timers and replies run until done() holds (or the time is up).</summary>
    ''' <summary>Shows the form and lets it settle before a test clicks on it.</summary>
    Function Shown(Of T As Form)(ByVal f As T) As T
        f.Show()
        Pump(Function() f.Visible And f.IsHandleCreated, 5)
        Pump(Function() False, 0.2)
        Return f
    End Function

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
