' Holds the form's state as fields (run and upload flags, search and gather flags, a real-time
' data queue, an acquisition interval and four hashtables) and builds its controls in the
' constructor.
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Private Logic As New WorkLogicTest '工作逻辑
    Private LogicLL As New WorkLogic '工作逻辑

    Private isFirstRun As Boolean = True '第一次执行标示
    Private mIsUpLoad As Boolean = True '是否上传到数据库

    Private GPRSOnLineList As New ArrayList '上传的GPRS在线列表
    Private GPRSOffLineList As New ArrayList '上传的GPRS离线列表

    '默认GPRS设置等待返回时间
    Private mWaitValue As Double = 2

    '是否停止搜索单表
    Private IsFindMod As Boolean = False
    '是否终止单搜
    Private IsStopSingleSearch As Boolean = False

    '循环次数
    Private LoopModNum As Integer = 0

    '是否停止抄表
    Private IsStopGather As Boolean = True

    ''' <summary>
    ''' A non-generic Queue stores items as Object, so each dequeued item has to be cast back.
    ''' </summary>
    Private RealDataQueue As New Queue '实时数据缓存

    Private AcqInterval As Integer = 1 '实时采集间隔

    Private OutIHsh As New Hashtable '输入i默认值Hashtable
    Private OutBBhsh As New Hashtable '输入B的默认值Hashtable
    Private OutUhsh As New Hashtable '输入U值Hashtable
    Private IZeroHsh As New Hashtable '输入i==0A值Hashtable

    Private IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' InitializeComponent creates the controls, so no control can be used before it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block still calls the base Dispose if disposing the components throws.
        Try
            ' When disposing is False, managed components are skipped. The check also covers a
            ' form with no components container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
