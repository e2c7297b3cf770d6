' Declares the fields of a Windows Forms testing window: its check boxes, panel, label, combo box,
' group boxes and link label, a ReceiveD event, UDP and TCP server references with a started flag,
' a start, stop and current search address, two worker thread slots with a manual reset event, and
' delegate fields for handing work from background threads to the UI thread.
Imports System.Threading
Imports System.Net.Sockets
Imports CommClassLib2
Imports System.IO.Ports
Imports System.Data.OleDb
Imports Aspose.Cells
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEX8017
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets methods attach to their events through Handles clauses.
    ''' </summary>
    Friend WithEvents ChkData1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData0 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents CmbDNLS As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

#Region "Fields & Initialize"

    Public Event ReceiveD As ReceiveDEventHandler

    Private ServerStarted As Boolean
    Private UDP As UDPServer
    Private TCP As TCPServer
    Private SelectedID As String

    Private StartAddr As Integer '起始地址
    Private StopAddr As Integer  '终止地址
    Private SearchAddr As Integer   '正在搜索的地址

    Private ComPortThread As Thread

    ''' <summary>
    ''' After Set, a ManualResetEvent stays signaled until Reset is called, so it releases every
    ''' waiting thread, not just one.
    ''' </summary>
    Private ManualReset As Threading.ManualResetEvent
    Private CollectThread As Thread

#End Region '********************************************************

#Region "多线程移交主线程实现线控件UI消息框显示相应"

    '委托方法定义和添加
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
    Private mSetKZZ As SetKZZ
    Private mChangeTextElec As ChangeTextElec

    Private mAddWarnAuto As AddWarnAuto
    Private mAddWarn As Addwarn

    Private mAddWarnAuto17 As AddWarnAuto17
    Private mAddWarn17 As Addwarn17

#End Region

#Region "单机模式选择协议"
#End Region

End Class
