' Declares the controls and per-instance state of a Windows Forms form: labels, combo boxes,
' buttons, text boxes, radio buttons, list views, a grid, tab pages and a timer. It also declares
' fields for a UDP server, a TCP server, two worker threads, a reset event, an address range, a
' data table and several handler references. No field is given an initial value, so each reference
' starts as Nothing, each Integer as zero and the Boolean as False until assigned. The controls
' are Friend WithEvents so their events can be bound with Handles clauses.
Imports System.Net.Sockets
Imports System.Threading
Imports System.Data.OleDb
Imports Aspose.Cells
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents CmbHour As System.Windows.Forms.ComboBox
    Friend WithEvents CmbDay As System.Windows.Forms.ComboBox
    Friend WithEvents CmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents BtnReadCold2 As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents BtnReadCold1 As System.Windows.Forms.Button
    Friend WithEvents TxtCount As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSetUbb_Set As System.Windows.Forms.Button
    Friend WithEvents CmdReadUbb_Set As System.Windows.Forms.Button
    Friend WithEvents TxtIbb_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TxtUbb_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSetU0_Set As System.Windows.Forms.Button
    Friend WithEvents CmdReadU0_Set As System.Windows.Forms.Button
    Friend WithEvents TxtI0_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TxtU0_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSetMC As System.Windows.Forms.Button
    Friend WithEvents CmdReadMC As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadTX_2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadTX_1 As System.Windows.Forms.RadioButton
    Friend WithEvents CmdReadZT As System.Windows.Forms.Button
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents CmdReadXL_In As System.Windows.Forms.Button
    Friend WithEvents LVXL As System.Windows.Forms.ListView
    Friend WithEvents CmdReadXL_Out As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents txtZero As System.Windows.Forms.TextBox
    Friend WithEvents ChkAllZero As System.Windows.Forms.CheckBox
    Friend WithEvents BntWriteZero As System.Windows.Forms.Button
    Friend WithEvents BntReadZero As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents txtZZero As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label

#Region "通用变量定义"
#End Region

#Region "测试GPRS"
    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached, so raising it never
    ''' requires a listener to exist.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' Starts as False, so until code sets it the server counts as not started.
    ''' </summary>
    Private ServerStarted As Boolean    '服务器是否启动

    ''' <summary>
    ''' Both server fields are Nothing until assigned, so any member access made before that throws
    ''' a NullReferenceException.
    ''' </summary>
    Private UDP As UDPServer
    Private TCP As TCPServer

    ''' <summary>
    ''' Starts as Nothing, meaning no terminal is chosen yet.
    ''' </summary>
    Private SelectedID As String '要连接的终端

#End Region

#Region "测试自诊断结果"

    ''' <summary>
    ''' All three addresses start at zero; they are plain per-form fields, so their values persist
    ''' across calls on the same form instance.
    ''' </summary>
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer

#End Region

#Region "测试实时数据"

    ''' <summary>
    ''' Nothing until a thread is created and assigned to it.
    ''' </summary>
    Private ComPortThread As Thread '数据处理线程
    ''' <summary>
    ''' Once Set, a ManualResetEvent stays signaled and releases every waiting thread until Reset is
    ''' called, unlike an AutoResetEvent.
    ''' </summary>
    Private ManualReset As ManualResetEvent

    ''' <summary>
    ''' Separate from ComPortThread, so the two threads are tracked independently.
    ''' </summary>
    Private CollectThread As Thread '数据采集线程

#End Region

#Region "校时"
    ''' <summary>
    ''' A class-level Dim is private to the class; the table is Nothing until one is created.
    ''' </summary>
    Dim Dtable As DataTable
#End Region

#Region "GPRS"

    ''' <summary>
    ''' These handler fields are held per form instance and stay Nothing until assigned.
    ''' </summary>
    Private mShowMsgStr As ShowMsgStr
    Private mShowOutData As ShowOutData

    Private mShowXLData_In As ShowXLData_In
    Private mShowXLData_Out As ShowXLData_Out

    Private mChangeText As ChangeText
#End Region

End Class
