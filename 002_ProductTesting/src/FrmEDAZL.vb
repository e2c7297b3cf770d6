' Declares the controls of the FrmEDAZL form together with the private state that its
' communication and collection code share. The TCP and UDP server objects sit beside the
' ServerStarted flag, and SelLItem keeps one ListViewItem taken from a ListView selection.
' StartAddr, StopAddr and SearchAddr bound and track an address search, while m114crc1 and
' m114crc2 carry a CRC split into its two bytes. ComPortThread and CollectThread are separate
' threads paired with ManualReset; a ManualResetEvent, once Set, stays signaled and lets every
' waiting thread through until Reset is called. ReceiveD is the public event through which the
' form notifies outside subscribers.
Imports System.Threading
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Timer3 is another UI-thread Forms timer. Setting Enabled to False stops further ticks but
    ''' does not interrupt a Tick that is already running.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each Friend WithEvents field can be named in a Handles clause. Assigning a different control
    ''' to the field at runtime unhooks those handlers from the old control and attaches them to the
    ''' new one, so replacing a control in code keeps its events wired.
    ''' </summary>
    Friend WithEvents TxtsetAddrD As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents BtnSetParaD As System.Windows.Forms.Button
    Friend WithEvents BtnReadParaD As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting a Panel's Enabled or Visible to False applies to every control placed inside it, so
    ''' one assignment can lock or hide a whole block of fields at once.
    ''' </summary>
    Friend WithEvents PUID As System.Windows.Forms.Panel
    ''' <summary>
    ''' TextBox.Text is a String even when the box shows digits. CInt on an empty box throws
    ''' InvalidCastException and Integer.Parse throws FormatException, so values taken from
    ''' TxtXXTimeD through TxtSetU0D need a parse check before use.
    ''' </summary>
    Friend WithEvents TxtXXTimeD As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents TxtSaveTimeD As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbbD As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents TxtSetUbbD As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI0D As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents TxtSetU0D As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnSetPara114 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BtnSetBTL As System.Windows.Forms.Button
    ''' <summary>
    ''' With no entry chosen, SelectedIndex is -1 and SelectedItem is Nothing. In the default
    ''' DropDown style, the user can also type text that is not in the list, so code reading
    ''' CmbSetVerfyHW, CmbSetBTLHW, CmbSetVerfyD or CmbSetBtld should check the index or validate
    ''' Text.
    ''' </summary>
    Friend WithEvents CmbSetVerfyHW As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWJY As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTLHW As System.Windows.Forms.ComboBox
    Friend WithEvents LblHWBTL As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfyD As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBtld As System.Windows.Forms.ComboBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a TabPage keep their values whether or not that tab is showing, so code can read
    ''' or write a field such as TxtSetAddr115 while another tab is selected.
    ''' </summary>
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetBTL115 As System.Windows.Forms.Button
    Friend WithEvents CmbSetVerfy115 As System.Windows.Forms.ComboBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL115 As System.Windows.Forms.ComboBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr115 As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtIbb115 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents TxtUbb115 As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents TxtI0115 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents TxtU0115 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedChanged fires both on user clicks and when code sets Checked. A handler on ChkYFF or
    ''' ChkGLBB that sends a command therefore also runs when code restores the box's state.
    ''' </summary>
    Friend WithEvents ChkYFF As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGLBB As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetGL115 As System.Windows.Forms.Button
    Friend WithEvents TxtGLData As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents BtnSetYFF115 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDianBiao As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetDianBiao As System.Windows.Forms.Button
    Friend WithEvents BtnReadDianBiao As System.Windows.Forms.Button
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt645Addr115 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSet645Addr115 As System.Windows.Forms.Button
    Friend WithEvents BtnRead645Addr115 As System.Windows.Forms.Button
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Pon As System.Windows.Forms.PictureBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents BtnReadKG As System.Windows.Forms.Button
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Poff As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' TxtSetDN1150 through TxtSetDN1156 pair by their last digit with LblDN1150 through LblDN1156,
    ''' seven of each. This set is separate from the twelve boxes TxtSetDN0 to TxtSetDN11 declared
    ''' further down.
    ''' </summary>
    Friend WithEvents TxtSetDN1155 As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents LblDN1155 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN1154 As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents LblDN1154 As System.Windows.Forms.Label
    Friend WithEvents BtnClearDN115 As System.Windows.Forms.Button
    ''' <summary>
    ''' Button Click handlers run on the UI thread. Any blocking call inside them, such as waiting
    ''' for a reply from a port or socket, holds up painting and all other input until it returns.
    ''' </summary>
    Friend WithEvents BtnReadDN115 As System.Windows.Forms.Button
    Friend WithEvents TxtSetDN1153 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN1152 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN1151 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN1150 As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents LblDN1153 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents LblDN1152 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents LblDN1151 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents LblDN1150 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents TxtDNPwd115 As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN1156 As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents LblDN1156 As System.Windows.Forms.Label
    Friend WithEvents BtnAddMoney As System.Windows.Forms.Button
    Friend WithEvents BtnCC As System.Windows.Forms.Button
    ''' <summary>
    ''' A LinkLabel raises LinkClicked only for clicks on its link area and passes the clicked Link
    ''' in the event args. A handler on Click also fires for clicks elsewhere on the label.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnReadType As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a third ListView with the same rules. Clearing Items also clears SelectedItems, so
    ''' any stored selection must be reset with it.
    ''' </summary>
    Friend WithEvents LvDN As System.Windows.Forms.ListView
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' BtnDN0 to BtnDN3 here and BtnDN4 to BtnDN11 below make twelve buttons. Their suffixes run
    ''' parallel to TxtSetDN0 to TxtSetDN11 and LClearElec0 to LClearElec11.
    ''' </summary>
    Friend WithEvents BtnDN3 As System.Windows.Forms.Button
    Friend WithEvents BtnDN2 As System.Windows.Forms.Button
    Friend WithEvents BtnDN1 As System.Windows.Forms.Button
    Friend WithEvents BtnDN0 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' LClearElec0 to LClearElec3 are LinkLabels. Each one needs its own Handles entry, or a shared
    ''' handler that tells them apart by sender.
    ''' </summary>
    Friend WithEvents LClearElec3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec0 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Integer.TryParse on an empty box returns False and sets its output to 0. A typed 0 and a
    ''' blank TxtSetDN0 to TxtSetDN3 therefore look the same unless the return value is checked.
    ''' </summary>
    Friend WithEvents TxtSetDN3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN0 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    ''' <summary>
    ''' If a handler derives the slot from a control's Name, it must parse the whole trailing
    ''' number, because BtnDN1 and BtnDN11 share the prefix BtnDN1. For example, taking only the
    ''' last character of BtnDN11 gives 1, not 11.
    ''' </summary>
    Friend WithEvents BtnDN11 As System.Windows.Forms.Button
    Friend WithEvents BtnDN10 As System.Windows.Forms.Button
    Friend WithEvents BtnDN9 As System.Windows.Forms.Button
    Friend WithEvents BtnDN8 As System.Windows.Forms.Button
    Friend WithEvents BtnDN7 As System.Windows.Forms.Button
    Friend WithEvents BtnDN6 As System.Windows.Forms.Button
    Friend WithEvents BtnDN5 As System.Windows.Forms.Button
    Friend WithEvents BtnDN4 As System.Windows.Forms.Button
    Friend WithEvents TxtSetDN11 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN10 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Windows Forms controls may only be touched on the thread that created them. Any reading
    ''' written into L6dw1, L6F, L6dw0, L6Z or the L5 labels from ComPortThread or CollectThread has
    ''' to go through Invoke or BeginInvoke.
    ''' </summary>
    Friend WithEvents L6dw1 As System.Windows.Forms.Label
    Friend WithEvents L6F As System.Windows.Forms.Label
    Friend WithEvents L6dw0 As System.Windows.Forms.Label
    Friend WithEvents L6Z As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN9 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN8 As System.Windows.Forms.TextBox
    Friend WithEvents L5dw1 As System.Windows.Forms.Label
    Friend WithEvents L5F As System.Windows.Forms.Label
    Friend WithEvents L5dw0 As System.Windows.Forms.Label
    Friend WithEvents L5Z As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN7 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN6 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDN4 As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    ''' <summary>
    ''' LClearElec4 to LClearElec11 follow the same pattern. Any new register slot needs a matching
    ''' LinkLabel, TextBox and button in the designer.
    ''' </summary>
    Friend WithEvents LClearElec11 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Clicking a LinkLabel does not set LinkVisited by itself, so a handler on LClearElec4 to
    ''' LClearElec11 must set it if the label should show as visited after a clear.
    ''' </summary>
    Friend WithEvents LClearElec10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec9 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LClearElec4 As System.Windows.Forms.LinkLabel

#Region "　组合框对象声明"


#End Region

#Region "首次运行,判断功能标签是否即调即用"

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising ReceiveD before anyone
    ''' subscribes drops that notification silently. A handler runs on whichever thread raises the
    ''' event, not necessarily the UI thread.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler


#End Region

#Region "GPRS 通信"

    ''' <summary>
    ''' TCP/UDP是否已建立
    ''' </summary>
    ''' <remarks></remarks>
    Private ServerStarted As Boolean

    ''' <summary>
    ''' U协议变量
    ''' </summary>
    ''' <remarks></remarks>
    Private UDP As UDPServer

    ''' <summary>
    ''' T协议变量
    ''' </summary>
    ''' <remarks></remarks>
    Private TCP As TCPServer

    ''' <summary>
    ''' This starts as Nothing. VB's = operator treats Nothing and "" as equal, while Is Nothing and
    ''' String.Equals do not, so checks against it should use one style consistently.
    ''' </summary>
    Private SelectedID As String

#End Region


#Region "定义变量 界面"
    ''' <summary>
    ''' 114标准表款拼写需要的CRC低字节
    ''' </summary>
    ''' <remarks></remarks>
    Private m114crc1 As Byte
    ''' <summary>
    ''' 114标准表款拼写需要的CRC高字节
    ''' </summary>
    ''' <remarks></remarks>
    Private m114crc2 As Byte

#End Region

#Region "数据采集--自动搜索表"
    ''' <summary>
    ''' 开始地址
    ''' </summary>
    ''' <remarks></remarks>
    Private StartAddr As Integer
    ''' <summary>
    ''' 终止地址
    ''' </summary>
    ''' <remarks></remarks>
    Private StopAddr As Integer
    ''' <summary>
    ''' 搜索到的地址
    ''' </summary>
    ''' <remarks></remarks>
    Private SearchAddr As Integer

#End Region

#Region "数据采集--数据采集"

    ''' <summary>
    ''' 通讯线程
    ''' </summary>
    ''' <remarks></remarks>
    Private ComPortThread As Thread

    ''' <summary>
    ''' 多线程控制
    ''' </summary>
    ''' <remarks></remarks>
    Private ManualReset As ManualResetEvent

    ''' <summary>
    ''' 采集数据线程
    ''' </summary>
    ''' <remarks></remarks>
    Private CollectThread As Thread

#End Region

#Region "消息处理函数"

    ''' <summary>
    ''' 显示无数据
    ''' </summary>
    ''' <remarks></remarks>
    Private mShowMsgStr As ShowMsgStr

#End Region

#Region "SelLItem"
    ''' <summary>
    ''' 存储ListView上的选中项
    ''' </summary>
    ''' <remarks></remarks>
    Private SelLItem As ListViewItem

    ''' <summary>
    ''' This field is Private and has no initializer, so it holds its type's default value until
    ''' code in FrmEDAZL assigns it. Nothing outside the class can set it.
    ''' </summary>
    Private mChangeText As ChangeText
#End Region


    ''' <summary>
    ''' This field lies outside every #Region but otherwise matches mChangeText. It is private, has
    ''' no initializer, and only code inside FrmEDAZL can reach it.
    ''' </summary>
    Private mMsgInf As MsgInf

End Class
