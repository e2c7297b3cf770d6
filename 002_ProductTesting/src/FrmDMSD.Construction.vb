' Holds the FrmDMSD form's shared test state fields, its constructor that builds the designer
' controls, and its disposal of those controls.
Imports ProductTesting.TESTBASE
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

#Region "参数定义信息"
    Private Logic As New WorkLogicTest
    Private isFirstRun As Boolean = True '第一次运行程序
    Private mIsUpLoad As Boolean = True '是否服务器通讯
    Private GPRSOnLineList As New ArrayList ' 在线GPRS测试模块集合
    Private GPRSOffLineList As New ArrayList  ' 离线GPRS测试模块集合
    Private mWaitValue As Double = 2       ' 等待时间
    Private IsFindMod As Boolean = False   ' 是否发现符合条件的模块--用于单个模块搜索
    Private IsStopSingleSearch As Boolean = False    ' 是否停止单个模块搜索
    Private LoopModNum As Integer = 0             ' 循环测试的模块号
    Private IsStopGather As Boolean = True        ' 停止采集标识
    Dim RealDataQueue As New Queue    ' 实时采集数据队列
    Dim AcqInterval As Integer = 1    ' 采集间隔时间
    Dim IsFirstSelectTab As Boolean = True '第一次单击tabpagerfid选项卡
#End Region

    ''' <summary>
    ''' The field initializers above have already run by the time InitializeComponent builds the
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose (disposing True), and
            ' components may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
