' Declares the controls and the shared state of a Windows Forms window as one part of a partial
' class marked DesignerGenerated. Each control field is declared WithEvents, so a method in the
' class with a Handles clause naming that field is wired to the control's events automatically.
' Assigning a new object to such a field moves those handlers from the old control to the new one.
' Declaring a field creates no object, so every field here holds Nothing, False or 0 until
' something assigns it.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Sunisoft.IrisSkin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDMSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the container for non-visual components and stays Nothing until assigned, so code that
    ''' disposes it has to check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because the field is WithEvents, a Click handler is attached only while the field refers to
    ''' a Button, and it is detached again when the field is set to Nothing.
    ''' </summary>
    Friend WithEvents BtnReadElecDX As System.Windows.Forms.Button
    Friend WithEvents CmbLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' ListView rows appear as columns only when View is Details and columns have been added, and
    ''' SubItems beyond the column count are not shown.
    ''' </summary>
    Friend WithEvents LVDNSingle As System.Windows.Forms.ListView
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The order of these declarations, index 5 down to 0, has no effect on the on-screen layout or
    ''' the tab order, which come from each control's Location and TabIndex.
    ''' </summary>
    Friend WithEvents TxtSetIbb5 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb4 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb3 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxtSetIbb2 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb1 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb0 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TxtSetUbb As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox only groups the controls placed in its Controls collection, and disabling it
    ''' disables every child control.
    ''' </summary>
    Friend WithEvents GMC As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSet208 As System.Windows.Forms.Button
    Friend WithEvents BtnRead208 As System.Windows.Forms.Button
    ''' <summary>
    ''' Checked is independent for each check box, so any combination of the six indexed boxes can
    ''' be set at once.
    ''' </summary>
    Friend WithEvents ChkZX1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX0 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX5 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX2 As System.Windows.Forms.CheckBox
    Friend WithEvents Gtime208 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents BtnSetTime208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime208 As System.Windows.Forms.Button
    ''' <summary>
    ''' When these two radio buttons share a container and keep AutoCheck at its default, checking
    ''' one clears the other without any code.
    ''' </summary>
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Text fields hold strings only, so a value read from them has to be parsed and range-checked
    ''' before numeric use, and an empty box fails Integer.Parse.
    ''' </summary>
    Friend WithEvents TxtSecond As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtMinute As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtHour As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GUI208 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSetI05 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI04 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI03 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSetUI208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadUI208 As System.Windows.Forms.Button
    Friend WithEvents TxtSetI02 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI01 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI00 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtSetU0 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Gbtl208 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetBTL06 As System.Windows.Forms.Button
    Friend WithEvents BtnSetBtl208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadBTL208 As System.Windows.Forms.Button
    ''' <summary>
    ''' A combo box with nothing chosen has SelectedIndex -1 and SelectedItem Nothing, so reading a
    ''' selection has to handle that case first.
    ''' </summary>
    Friend WithEvents CmbSetStopBit As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbSetParity As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbSetDataBit As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GAddr208 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetAddr208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadAddr208 As System.Windows.Forms.Button
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' The label next to each of the five indexed text boxes below is its own field, so changing a
    ''' caption means setting that label's Text, not the text box's.
    ''' </summary>
    Friend WithEvents CmbDNLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN4 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN4 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN3 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN3 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN2 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN2 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN1 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN1 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDN0 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN0 As System.Windows.Forms.Label
    Friend WithEvents LblSelect As System.Windows.Forms.Label
    Friend WithEvents CmbDay As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSetBB5 As System.Windows.Forms.Button
    Friend WithEvents BtnSetBB4 As System.Windows.Forms.Button
    Friend WithEvents BtnSetBB3 As System.Windows.Forms.Button
    Friend WithEvents BtnSetBB2 As System.Windows.Forms.Button
    Friend WithEvents BtnSetBB1 As System.Windows.Forms.Button
    Friend WithEvents BtnSetBB0 As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the earlier indexed sets, which run 0 to 5, this text box and its label carry index
    ''' 6.
    ''' </summary>
    Friend WithEvents TxtIbb6 As System.Windows.Forms.TextBox
    Friend WithEvents LblIbb6 As System.Windows.Forms.Label
    Friend WithEvents TxtI06 As System.Windows.Forms.TextBox
    Friend WithEvents LblI06 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents CmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TxtColdMonth As System.Windows.Forms.TextBox
    Friend WithEvents BtnReadColdMonth As System.Windows.Forms.Button
    ''' <summary>
    ''' A TabPage creates its controls' handles only when it is first shown, so code that reads
    ''' handle-dependent state on a hidden page may see defaults.
    ''' </summary>
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents LVSingle As System.Windows.Forms.ListView
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents LVkz As System.Windows.Forms.ListView
    Friend WithEvents CmbReadDatals As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents BtnReadDataDX As System.Windows.Forms.Button
    Friend WithEvents CmbLSDX As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents BtnReadDataKZ As System.Windows.Forms.Button
    Friend WithEvents CmbKZLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' Clicking a LinkLabel only raises LinkClicked, and it opens nothing unless a handler does so.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label

#Region "定义相关变量"
    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached. Attached handlers run on
    ''' whichever thread raises the event, so a handler that updates controls must marshal to the UI
    ''' thread when the event is raised from a worker thread.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' Defaults to False, so the form starts in the not-started state until this flag is set.
    ''' </summary>
    Private ServerStarted As Boolean
    ''' <summary>
    ''' Stays Nothing until assigned, so member access on UDP or TCP before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private UDP As UDPServer
    Private TCP As TCPServer
    ''' <summary>
    ''' Defaults to Nothing, not an empty string, so calling String methods on it before assignment
    ''' throws NullReferenceException.
    ''' </summary>
    Private SelectedID As String


    ''' <summary>
    ''' Each of these three integers defaults to 0, and nothing in these declarations keeps
    ''' StartAddr at or below StopAddr.
    ''' </summary>
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer

    ''' <summary>
    ''' Controls on this form belong to the UI thread. Code running on ComPortThread or
    ''' CollectThread must not touch them directly and has to go through Invoke or BeginInvoke.
    ''' </summary>
    Private ComPortThread As Thread
    ''' <summary>
    ''' After Set, a ManualResetEvent stays signaled, and it releases every waiting thread, until
    ''' Reset is called. Calling Set without a later Reset lets every later WaitOne pass straight
    ''' through.
    ''' </summary>
    Private ManualReset As ManualResetEvent

    ''' <summary>
    ''' A thread left as a foreground thread keeps the process alive after the form closes until its
    ''' method returns.
    ''' </summary>
    Private CollectThread As Thread

    ''' <summary>
    ''' Both fields hold Nothing until assigned, so any call made through them before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
#End Region

End Class
