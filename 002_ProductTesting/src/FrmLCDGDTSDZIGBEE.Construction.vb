' Holds the state fields for this test form and handles its construction and disposal, releasing
' the designer's component container before the base form cleans up.
Imports ProductTesting.CommonClass

Partial Public Class FrmLCDGDTSDZIGBEE
    Inherits Form

    Private Logic As New WorkLogicTest

    Private isFirstRun As Boolean = True
    Dim mIsUpLoad As Boolean = True

    '0、GPRS上线
    '1、GPRS离线
    '2、GPRS停用
    Dim GPRSOnLineList As New ArrayList
    Dim GPRSOffLineList As New ArrayList

    Dim mWaitValue As Double = 2

    ''' <summary>
    ''' 寻找模块
    ''' </summary>
    Dim IsFindMod As Boolean = False

    ''' <summary>
    ''' 是否停止单个从节点查询(比如：检测广播，只做一遍就够了)
    ''' </summary>
    Dim IsStopSingleSearch As Boolean = False

    Dim LoopModNum As Integer = 0

    ''' <summary>
    ''' 停止采集
    ''' </summary>
    Dim IsStopGather As Boolean = True

    ''' <summary>
    ''' 定义实时数据采集的数据队列
    ''' </summary>
    Dim RealDataQueue As New Queue

    ''' <summary>
    ''' 采集数据间隔(单位：min);代码中默认设置为1
    ''' </summary>
    Dim AcqInterval As Integer = 1

    Dim IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' The constructor only builds the designer controls, and all the fields above already hold
    ''' their initializer values by then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components container throws.
        Try
            ' Components are released only on explicit disposal, not when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
