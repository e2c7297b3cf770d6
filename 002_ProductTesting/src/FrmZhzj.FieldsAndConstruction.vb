' Holds the form's shared state in fields with starting values, builds its designer controls on
' construction and releases them on disposal.
Imports ProductTesting.Model
Imports ProductTesting.Model.Unit
Imports ProductTesting.Model.Device
Imports ProductTesting.VsModel
Imports ProductTesting.Utils
Imports ProductTesting.Config
Imports ProductTesting.Db
Imports ProductTesting.BLL.WorkLogic

Partial Public Class FrmZhzj
    Inherits System.Windows.Forms.Form

#Region " 定义日志对象,数据库操作对象 "
    Dim Logic As New WorkLogicTest
    Dim LogicLL As New WorkLogic
#End Region

#Region " 定义成员 "
    '是否第一次切换到功能选项卡
    Dim isFirstRun As Boolean = True
    Dim mIsUpLoad As Boolean = True
    Dim Stopflag As Boolean = False

    Private GPRSOnLineList As New ArrayList
    Private GPRSOffLineList As New ArrayList
    Private mWaitValue As Long = 2
#End Region


#Region "设置属性,构造函数"

    Private IsFindMod As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so that the designer-created controls and the components
    ''' container exist before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "定义成员"
    Private IsStopSingleSearch As Boolean = False
    ''' <summary>
    ''' 轮询模块数
    ''' </summary>
    Private LoopModNum As Integer = 0

    Private IsStopGather As Boolean = True
    ''' <summary>
    ''' 实时数据队列
    ''' </summary>
    Private RealDataQueue As New Queue

    ''' <summary>
    ''' 采集时间间隔
    ''' </summary>
    Private AcqInterval As Integer = 1

    Private IsFirstSelectTab As Boolean = True

#End Region

#Region " 窗体成员 "
    Private NowAddr As String = ""


#End Region

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call; when disposing is
            ' False, only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

End Class
