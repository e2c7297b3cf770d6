' Declares a Windows Forms window made of designer-created labels, text boxes, combo boxes,
' buttons, panels, tab pages and a timer, plus private state for network channels, node lists,
' address searching and background data gathering. The constructor does nothing beyond
' InitializeComponent, so control setup happens entirely in that call. Dispose frees the
' components container first and then always hands off to the base form. The remaining fields are
' only declared with their starting values here, and no method shown reads or changes them.
Imports System.Threading
Imports Sunisoft.IrisSkin
Imports System.ComponentModel
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm9033
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers such as Logic and the ArrayLists run before this body, so they already
    ''' exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the components container
        ' throws, so the form's window handle is released either way.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects may already be finalized, so components is touched only on an explicit
            ' Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses, and Friend makes the
    ''' controls reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents LabelModeName As System.Windows.Forms.Label
    Friend WithEvents LblModeName As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnReadDN As System.Windows.Forms.Button
    Friend WithEvents GclearDN As System.Windows.Forms.GroupBox
    Friend WithEvents LblClearDN2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN0 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtDN2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDN1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDN0 As System.Windows.Forms.TextBox
    Friend WithEvents LblDNDW2 As System.Windows.Forms.Label
    Friend WithEvents LblDN2 As System.Windows.Forms.Label
    Friend WithEvents LblDNDW1 As System.Windows.Forms.Label
    Friend WithEvents LblDN1 As System.Windows.Forms.Label
    Friend WithEvents LblDNDW0 As System.Windows.Forms.Label
    Friend WithEvents LblDN0 As System.Windows.Forms.Label
    Friend WithEvents BtnSetPWD As System.Windows.Forms.Button
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Gpara As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetBTL As System.Windows.Forms.Button
    Friend WithEvents BtnSetAddrHex As System.Windows.Forms.Button
    Friend WithEvents Pmodbus As System.Windows.Forms.Panel
    Friend WithEvents TxtSetI0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetU0 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetUbb As System.Windows.Forms.TextBox
    Friend WithEvents TxtUpdateTime As System.Windows.Forms.TextBox
    Friend WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents LblSetIbb As System.Windows.Forms.Label
    Friend WithEvents LblUpdateTime As System.Windows.Forms.Label
    Friend WithEvents LblSetUbb As System.Windows.Forms.Label
    Friend WithEvents BtnSetPara As System.Windows.Forms.Button
    Friend WithEvents BtnReadPara As System.Windows.Forms.Button
    Friend WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents PUI As System.Windows.Forms.Panel
    Friend WithEvents TxtIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblIbb As System.Windows.Forms.Label
    Friend WithEvents TxtI0 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtUbb As System.Windows.Forms.TextBox
    Friend WithEvents LblUbb As System.Windows.Forms.Label
    Friend WithEvents TxtU0 As System.Windows.Forms.TextBox
    Friend WithEvents LblI0 As System.Windows.Forms.Label
    Friend WithEvents BtnReadUI As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Created once per form instance as a field initializer, so it is never Nothing unless
    ''' reassigned.
    ''' </summary>
    Private Logic As New WorkLogicTest
    ''' <summary>
    ''' Starts True, so code checking it treats the first use after construction differently from
    ''' later ones.
    ''' </summary>
    Private isFirstRun As Boolean = True

    ''' <summary>
    ''' 是否上传数据
    ''' </summary>
    ''' <remarks></remarks>
    Private mIsUpLoad As Boolean = True

    '事件
    Public Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' Public events can be subscribed by any holder of the form, and RaiseEvent with no
    ''' subscribers does nothing.
    ''' </summary>
    Public Event ReceiveStr As ReceiveStrEventHandler

#Region "参数"
    '在线节点数目与Key数组
    Private GPRSOnLineList As New System.Collections.ArrayList
    ''' <summary>
    ''' Both lists are created empty with the form, so they are never Nothing unless reassigned, and
    ''' being untyped ArrayLists they accept any object.
    ''' </summary>
    Private GPRSOffLineList As New System.Collections.ArrayList

    ''' <summary>
    ''' Defaults to False, meaning no server is marked as started when the form is built.
    ''' </summary>
    Private ServerStarted As Boolean

    '通道
    Private UDP As UDPServer '通道1，UDP类型
    ''' <summary>
    ''' Both channels start as Nothing; neither is created in this code.
    ''' </summary>
    Private TCP As TCPServer '通道2，TCP类型

    '选择的节点ID，用作发送数据
    Private SelectedID As String
#End Region

#Region "检测多功能表--不可用"
    ''' <summary>
    ''' Default numeric settings kept as given: a Double of 2 and a Long of 8.
    ''' </summary>
    Private mWaitValue As Double = 2
    Private mSendLength As Long = 8
    '一键检测
    Private IsFindMod As Boolean = False
    ''' <summary>
    ''' The start, stop and current search addresses all default to 0 until assigned.
    ''' </summary>
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer


    ''' <summary>
    ''' Starts False together with a loop counter of 0.
    ''' </summary>
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0
#End Region


#Region "实时数据"


    ''' <summary>
    ''' Starts True, so gathering counts as stopped until something clears it.
    ''' </summary>
    Private IsStopGather As Boolean = True
    ''' <summary>
    ''' Non-generic Queue, so items come out as Object and need casting by the reader.
    ''' </summary>
    Private RealDataQueue As New Queue
    '数据采集线程
    Private ComPortThread As Thread
    '暂停设置
    Dim ManualReset As ManualResetEvent
    ''' <summary>
    ''' Both thread fields start as Nothing; no thread is created or started here.
    ''' </summary>
    Private CollectThread As Thread
    ''' <summary>
    ''' Gathering interval defaults to 1; its unit is not fixed by this code.
    ''' </summary>
    Private AcqInterval As Integer = 1

    Private mShowMsgStr As ShowMsgStr
    Private mShowMsgStrASC As ShowMsgStrASC
    Private mChangeText As ChangeText
    ''' <summary>
    ''' Starts True so the first tab selection can be told apart from later ones.
    ''' </summary>
    Private IsFirstSelectTab As Boolean = True

#End Region


End Class
