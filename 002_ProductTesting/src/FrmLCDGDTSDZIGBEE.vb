' Declares part of a Windows Forms form: designer-declared controls plus private fields holding
' server objects, threads, a ManualResetEvent and delegate instances. Importing System.Threading
' lets Thread and ManualResetEvent be named unqualified below.
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLCDGDTSDZIGBEE
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handler methods attach through Handles clauses; renaming
    ''' one means renaming those clauses too.
    ''' </summary>
    Friend WithEvents TxtWarnS13 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX110 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS110 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX19 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX18 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX17 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS19 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS18 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS17 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents BtnSetSX1 As System.Windows.Forms.Button
    Friend WithEvents BtnReadSX1 As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX12 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX11 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS12 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS11 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS10 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents CmdReadJDQ As System.Windows.Forms.Button
    Friend WithEvents GKGOut As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' Picture boxes in pairs suffixed 0 and 1, split into Off and On sets.
    ''' </summary>
    Friend WithEvents POutOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff1 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOn1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Public so other objects can subscribe; a RaiseEvent with no subscribers does nothing.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' A Boolean field starts False until the form sets it.
    ''' </summary>
    Private ServerStarted As Boolean
    Private UDP As UDPServer
    Private TCP As TCPServer
    Private SelectedID As String
    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer
    ''' <summary>
    ''' Keeping the Thread references lets the form check IsAlive or join these threads later.
    ''' </summary>
    Private ComPortThread As Thread
    ''' <summary>
    ''' A ManualResetEvent stays signaled until Reset is called, so every thread waiting on it is
    ''' released at once rather than one at a time.
    ''' </summary>
    Private ManualReset As ManualResetEvent
    Private CollectThread As Thread
    ''' <summary>
    ''' Nothing until a list item is assigned, so code reading it must allow for that.
    ''' </summary>
    Private SelLItem As ListViewItem
    ''' <summary>
    ''' Delegate fields are Nothing until an instance is created and assigned.
    ''' </summary>
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
End Class
