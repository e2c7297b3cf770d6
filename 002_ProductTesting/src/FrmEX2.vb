' Declares the fields of a designer-generated Windows Forms form. They include date and time text
' boxes, an address box with set and read buttons, a timer, UDP and TCP server references,
' integers grouped under a meter-search region, and thread objects. Imports System.Threading lets
' Thread and ManualResetEvent be written by short name.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtHour As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt645Addr As System.Windows.Forms.TextBox
    Friend WithEvents BtnSet645Addr115 As System.Windows.Forms.Button
    Friend WithEvents BtnRead645Addr115 As System.Windows.Forms.Button
    Friend WithEvents Label100 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Handlers attached to this event run whenever the class raises ReceiveD.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler

    Private ServerStarted As Boolean
    Private UDP As UDPServer
    Private TCP As TCPServer
    Private SelectedID As String

#Region "检定软件共用延时函数"

#End Region


#Region "搜索电表"
    ''' <summary>
    ''' These Integers start at zero until assigned.
    ''' </summary>
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer
#End Region

#Region "实时数据"
    Private ComPortThread As Thread
    ''' <summary>
    ''' A ManualResetEvent stays signaled after Set until Reset, so it releases every waiting thread
    ''' at once.
    ''' </summary>
    Private ManualReset As ManualResetEvent
    Private CollectThread As Thread
#End Region
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
End Class
