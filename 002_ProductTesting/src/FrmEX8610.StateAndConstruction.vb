' Builds the form, holds the field state that the rest of this partial class reads and changes
' (flags, counters, GPRS lists, a data queue, range settings), and releases the designer's
' components on disposal.
Imports System.Data.OleDb

Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

#Region " Constructors "
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub
#End Region

#Region " Properties "

    Private Logic As New WorkLogicTest '逻辑处理
    Dim isFirstRun As Boolean = True
    Dim mIsUpLoad As Boolean = True '控制是否自动更新仪表集合
    Private GPRSOnLineList As New ArrayList()
    Private GPRSOffLineList As New ArrayList()
    '-----------------------------------------------------------
    Dim mWaitValue As Double = 2.0 'Th = 6字节,数据帧为9字节, 11字节。
    Dim mSendLength As Long = 8 '共8字节

    Dim IsFindMod As Boolean = False '开工收测试台
    Dim IsStopSingleSearch As Boolean = False '关工收测试台
    Dim LoopModNum As Integer = 0 '轮询仪表  
    Dim IsStopGather As Boolean = True

    Dim RealDataQueue As Queue = New Queue '用于存储查询回来的实时数据定义为可全局使用的多线程安全先进先出 队列.线程安全通过Synchronized得到.
    Dim AcqInterval As Integer = 1 '采集时间间隔

    '要指明需要采集多少数据，和用户选择的量程相关,需要根据实时情况动态调整
    Dim blnRange As Boolean = False '自动量程
    ''' <summary>
    ''' VB sizes arrays by upper bound, so this holds six entries (0 to 5).
    ''' </summary>
    Dim intRange(5) As Integer
    ''' <summary>
    ''' Upper bound 1 gives two entries.
    ''' </summary>
    Dim intAnalogType(1) As Integer 'GPRS 0 交流 1 直流 0安 1 伏
    Private IsFirstSelectTab As Boolean = True

    Private ModSTR As String = ""

#End Region

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even when disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
