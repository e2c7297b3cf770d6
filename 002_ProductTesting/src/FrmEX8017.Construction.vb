' Sets up the FrmEX8017 form and holds its form-wide state: search, gathering and upload flags,
' online and offline GPRS lists, a wait time and a real-time data queue. The constructor builds
' the designer controls, and Dispose frees the component container before the base form.
Imports System
Imports System.Data.SqlClient
Partial Public Class FrmEX8017
    Inherits System.Windows.Forms.Form

#Region "初始化硬件版本E型一体机类及数据"
    Private Logic As New WorkLogicTest
#End Region

#Region "窗体加载"
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region

#Region "检查终端类"
    Private isFirstRun As Boolean = True    '是否第一次执行
    Private mIsUpLoad As Boolean = True '是否上传
#End Region

#Region "检查GPRS通讯类"
    '在线控制器列表
    Private GPRSOnLineList As New ArrayList
    '离线控制器列表
    Private GPRSOffLineList As New ArrayList
    '等待时间
    Private mWaitValue As Double = 2
#End Region

#Region "控制器查找类"
    '表示是否查找控制器
    Private IsFindMod As Boolean = False
    '表示是否停止搜索
    Private IsStopSingleSearch As Boolean = False
    '循环3次命令
    Private LoopModNum As Integer = 0
#End Region

#Region "数据采集类"
    ''' <summary>
    ''' Starts True, so the form opens with gathering stopped.
    ''' </summary>
    Private IsStopGather As Boolean = True '是否停止采集
#End Region

#Region "实时数据模块"
    Private IsFirstSelectTab As Boolean = True
    Private RealDataQueue As New Queue  '实时数据队列，传输给画图计算类
    Private AcqInterval As Integer = 1 '抄读实时数据时间间隔
#End Region

End Class
