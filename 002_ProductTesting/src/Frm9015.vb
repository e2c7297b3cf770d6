' Holds the shared state of a Windows Forms test form: a work-logic object, UDP and TCP server
' references, GPRS online and offline lists, address-search bounds and stop flags, a real-data
' queue, worker threads with a reset event, and display delegates. The constructor builds the
' designer controls, and Dispose frees the component container before the base form.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm9015
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 业务层接口
    ''' </summary>
    ''' <remarks></remarks>
    Dim Logic As New WorkLogicTest
    Dim isFirstRun As Boolean = True
    Dim mIsUpLoad As Boolean = True
    Private Event ReceiveD As ReceiveDEventHandler
    Private Event ReceiveStr As ReceiveStrEventHandler
    Dim ServerStarted As Boolean

    ''' <summary>
    ''' Both are declared without New, so they stay Nothing until assigned.
    ''' </summary>
    Dim UDP As UDPServer
    Dim TCP As TCPServer
    Dim SelectedID As String
    Dim GPRSOnLineList As New ArrayList
    Dim GPRSOffLineList As New ArrayList
    Dim mWaitValue As Double = 2
    Dim mSendLength As Long = 8

    '/************************************************
    '*名称:Frm9015
    '*名称:自动搜索相关变量
    Dim IsFindMod As Boolean = False '模块是否搜索到标志位    
    Dim StartAddr As Integer  '起始搜索地址
    Dim StopAddr As Integer   '终止搜索地址
    Dim SearchAddr As Integer '当前搜索地址
    Dim IsStopSingleSearch As Boolean = False '终止搜索指令标志 Timer1
    Dim LoopModNum As Integer = 0             '循环 Timer3
    ''' <summary>
    ''' Starts True, so periodic gathering counts as stopped until the flag is cleared.
    ''' </summary>
    Dim IsStopGather As Boolean = True        '终止周期采集
    Dim RealDataQueue As New Queue            '实时队列
    Dim ComPortThread As Thread        '串口1处理线程
    Private ManualReset As ManualResetEvent
    Dim CollectThread As Thread            '实时数据处理
    Dim AcqInterval As Integer = 1      '采集间隔
    Dim mShowMsgStr As ShowMsgStr
    Dim mShowMsgStrASC As ShowMsgStrASC
    ''' <summary>
    ''' 显示回送参数
    ''' </summary>
    Dim mChangeText As ChangeText
    Dim IsFirstSelectTab As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, and only if the
            ' designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form is still disposed when components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
