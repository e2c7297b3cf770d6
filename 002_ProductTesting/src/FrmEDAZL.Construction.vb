' Holds the per-instance state of a testing form (search, gathering and GPRS list fields with
' their starting values) and its lifetime: the constructor builds the controls, and Dispose
' releases the component container before the base form.
Imports System.IO.Ports


''' <summary>
''' 单向基表测试窗体类
''' </summary>
''' <remarks></remarks>
Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

#Region "变量定义"
    ''' <summary>
    ''' 工作逻辑
    ''' </summary>
    ''' <remarks></remarks>
    Private Logic As New WorkLogicTest
    Private isFirstRun As Boolean = True

    Private mIsUpLoad As Boolean = True '参数下载测试
    Private GPRSOnLineList As New ArrayList       'GPRS在线表具地址集合
    Private GPRSOffLineList As New ArrayList      'GPRS离线表具集合（包括未选中和通信中断的表）
    Private mWaitValue As Double = 2 '默认2秒
    Private mSendLength As Long = 8 '发送字符长度
    Private IsFindMod As Boolean = False      '定义搜索模块标志位
    Private IsStopSingleSearch As Boolean = False   '定义停止搜索标志位
    Private LoopModNum As Integer = 0        '循环模块个数  用于匹配跳转表显示
    Private IsStopGather As Boolean = True      '集中器处于数据采集标志位
    Private RealDataQueue As Queue = New Queue   '用于存放实时抄表数据的队列
    Private AcqInterval As Integer = 1    '采集间隔时间
    Private IsFirstSelectTab As Boolean = True  '区分搜索标签是否第一次选中
#End Region

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the fields already hold their defaults
    ''' when the controls are created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form is disposed even if releasing components throws;
        ' components are released only when disposing is True, not during finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
