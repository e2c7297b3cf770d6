' Holds state for a partial Windows Forms form: designer controls for four device-type choices,
' temperature and analog list views and four status text boxes, plus private fields for UDP and
' TCP services, an address search range, worker threads with a manual-reset event, and
' delegate-typed fields. Only declarations appear here, so this code fixes no order of calls.
Imports Sunisoft.IrisSkin
Imports System.ComponentModel
Imports System.String
Imports System.IO.Ports
Imports System.Threading
Imports Aspose.Cells
Imports System.Drawing.Color
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new instance to
    ''' one of these fields moves its handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents cmbDevType4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDevType3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDevType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDevType1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSetDevType As System.Windows.Forms.Button
    Friend WithEvents btnReadDevType As System.Windows.Forms.Button
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents btnReadTemp As System.Windows.Forms.Button
    Friend WithEvents btnReadAnalog As System.Windows.Forms.Button
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lstTemp As System.Windows.Forms.ListView
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lstAnalog As System.Windows.Forms.ListView
    Friend WithEvents grpStaus As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReadStaus As System.Windows.Forms.Button
    Friend WithEvents txtStaus3 As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtStaus2 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtStaus1 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtStaus0 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label

#Region "窗体变量"
    '接收数据的事件
    Private Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' Starts as False, the default for a Boolean field.
    ''' </summary>
    Private ServerStarted As Boolean                                        '表示服务是否已经启动了
    Private UDP As UDPServer                                                    'UDP服务
    Private TCP As TCPServer                                                     'TCP服务端
    Private SelectedID As String
#End Region

#Region "属性"

#Region "检定业务--连接属性"
    '表示读写操作的时间等待值 毫秒
#End Region

#End Region

#Region "函数"
#Region "检定业务"

#Region "搜索模块"
    ''' <summary>
    ''' Integer fields start at 0, so until they are assigned the range reads as 0 to 0.
    ''' </summary>
    Private StartAddr As Integer     '开始地址
    Private StopAddr As Integer      '结束地址
    Private SearchAddr As Integer          '搜索目标地址
#End Region

#Region "数据采集"
    Private ComPortThread As Thread '处理数据包接收
    ''' <summary>
    ''' After Set, a ManualResetEvent stays signaled until Reset is called, so it releases every
    ''' waiting thread rather than just one.
    ''' </summary>
    Private ManualReset As ManualResetEvent
    Private CollectThread As Thread
#End Region

#End Region

#End Region

#Region "多线程"
#Region "表位变换中"
    ''' <summary>
    ''' Reference fields such as these start as Nothing until they are assigned.
    ''' </summary>
    Private SelLItem As ListViewItem
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
#End Region
#End Region

End Class
