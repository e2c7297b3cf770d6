' Holds the form's working state (two logic objects, run and stop flags, GPRS online and offline
' lists, a data queue and output hashtables) and builds and tears down the form, releasing the
' component container before the base form.
Imports Aspose.Cells
Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Private Logic As New WorkLogicTest
    Private LogicLL As New WorkLogic '调台体
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True '上传开关
    Private GPRSOnLineList As New ArrayList()
    Private GPRSOffLineList As New ArrayList()
    Private mWaitValue As Double = 2
    Private IsFindMod As Boolean = False
    '单项查询标志位
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0
    Private IsStopGather As Boolean = True

    '完整曲线数据队列
    Private RealDataQueue As New Queue
    Private AcqInterval As Integer = 1 '采集间隔

    '输出电流及基波火山集合综合
    Private OutIHsh As New Hashtable
    Private OutBBhsh As New Hashtable
    Private OutUhsh As New Hashtable
    Private IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' InitializeComponent runs first, so the controls exist before any other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if releasing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
