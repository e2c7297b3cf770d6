' Declares the fields of a Windows Forms test window. These include its controls, a private
' ReceiveD event, flags and addresses for searching, UDP and TCP server references, and thread and
' signalling objects for background collection. Reference fields hold Nothing until assigned,
' Integer fields start at 0 and ServerStarted starts False, so code that reads them must run after
' they are set.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and assigning a
    ''' new control to a field moves those handlers to the new instance; Friend exposes the controls
    ''' to the rest of the assembly.
    ''' </summary>
    Friend WithEvents ChkZX2082 As System.Windows.Forms.CheckBox
    Friend WithEvents GMCOut As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetMC20810 As System.Windows.Forms.Button
    Friend WithEvents BtnSetMC2086 As System.Windows.Forms.Button
    Friend WithEvents BtnReadMC208 As System.Windows.Forms.Button
    Friend WithEvents CmbMC208 As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PModType As System.Windows.Forms.Panel
    Friend WithEvents LblModType As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update
    ''' controls directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnSetZLZX As System.Windows.Forms.Button
    Friend WithEvents TxtPWDZL As System.Windows.Forms.TextBox
    Friend WithEvents LblPWD As System.Windows.Forms.Label
    Friend WithEvents GPB As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetpb As System.Windows.Forms.Button
    Friend WithEvents BtnReadPB As System.Windows.Forms.Button
    Friend WithEvents TxtPB As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GXZ As System.Windows.Forms.GroupBox
    Friend WithEvents TxtXZ0 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtXZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtXZ3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtXZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents BtnSetXZ As System.Windows.Forms.Button
    Friend WithEvents BtnReadXZ As System.Windows.Forms.Button
    Friend WithEvents BtnReadType As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtSetI0 As System.Windows.Forms.TextBox
    Friend WithEvents LabSetI0 As System.Windows.Forms.Label

#Region "初始化"
    '实例化逻辑对象

    '接收数据事件
    Private Event ReceiveD As ReceiveDEventHandler

    '标志服务已经启动，是否暂停接收终端数据
    Private ServerStarted As Boolean

#End Region

#Region "GPRS通讯处理"
    ''' <summary>
    ''' UDP and TCP are not declared WithEvents, so any of their events must be attached with
    ''' AddHandler rather than Handles clauses.
    ''' </summary>
    Private UDP As UDPServer
    '公共的TCP服务器来接收客户端的请求
    Private TCP As TCPServer
    'GPRS被选中的终端ID
    Private SelectedID As String
    '在线终端列表
#End Region

#Region "智能搜索"
    '搜索起始地址
    Private StartAddr As Integer
    '搜索结束地址
    Private StopAddr As Integer
    '单址搜索地址
    Private SearchAddr As Integer
    '停止搜索
    '循环搜索数量
#End Region

#Region "实时数据采集"
    '停止采集
    ''' <summary>
    ''' A Thread object does no work until Start is called, and Start may be called only once per
    ''' instance. Running again needs a new Thread in this field.
    ''' </summary>
    Private ComPortThread As Thread
    ''' <summary>
    ''' A ManualResetEvent stays signalled after Set until Reset is called, and while signalled it
    ''' lets every waiting thread pass.
    ''' </summary>
    Private ManualReset As ManualResetEvent
    ''' <summary>
    ''' CollectThread is a separate Thread field, so it can be started independently of
    ''' ComPortThread.
    ''' </summary>
    Private CollectThread As Thread
    '采集间隔

#End Region

    Private SelLItem As ListViewItem
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
End Class
