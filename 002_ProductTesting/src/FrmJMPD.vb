' Holds the state and controls of a Windows Forms window: server references, online and offline
' lists, address search bounds, a data queue, thread handles and output hashtables, alongside
' designer-declared controls. The constructor builds the controls through InitializeComponent, and
' Dispose releases the component container before the base Form cleans up.
Imports Sunisoft.IrisSkin
Imports System.IO.Ports
Imports System.Threading
Imports ProductTesting.Common
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmJMPD
    Inherits System.Windows.Forms.Form

    Dim Logic As New WorkLogicTest
    Dim LogicLL As New WorkLogic

    Dim isFirstRun As Boolean = True

    ''' <summary>
    ''' Defaults to True, so anything reading it treats uploading as on until it is cleared.
    ''' </summary>
    Dim mIsUpLoad As Boolean = True

    Dim ServerStarted As Boolean


    Dim UDP As UDPServer
    Dim TCP As TCPServer
    Dim SelectedID As String
    Dim GPRSOnLineList As New ArrayList
    Dim GPRSOffLineList As New ArrayList
    Dim mWaitValue As Double = 2  '底层等待返回数量，超时时间

    Dim IsFindMod As Boolean = False


    Dim StartAddr As Integer
    Dim StopAddr As Integer
    Dim SearchAddr As Integer
    Dim IsStopSingleSearch As Boolean = False
    Dim LoopModNum As Integer = 0
    ''' <summary>
    ''' Starts True, so gathering counts as stopped until something sets it to False.
    ''' </summary>
    Dim IsStopGather As Boolean = True
    Dim RealDataQueue As New Queue

    Dim ComPortThread As Thread
    ''' <summary>
    ''' Declared without an instance, so it stays Nothing until assigned and must be created before
    ''' any wait or signal on it.
    ''' </summary>
    Dim ManualReset As System.Threading.ManualResetEvent
    Dim CollectThread As Thread

    Dim AcqInterval As Integer = 1
    Dim Dtable As DataTable

    Dim OutIHsh As New Hashtable
    Dim OutBBhsh As New Hashtable
    Dim OutUhsh As New Hashtable
    Dim mShowMsgStr As ShowMsgStr
    Dim mShowOutData As ShowOutData
    Dim mChangeText As ChangeText

    Dim IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' Field initializers run before this body, so the lists, queue, hashtables and logic objects
    ''' already exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form dispose even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call, when disposing is True,
            ' and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnPort As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Gpara As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetPara As System.Windows.Forms.Button
    Friend WithEvents BtnReadPara As System.Windows.Forms.Button
    Friend WithEvents CmbSetVerfy1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents PModType As System.Windows.Forms.Panel
    Friend WithEvents LblModType As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LabelBBH As System.Windows.Forms.Label
    Friend WithEvents LblBBH As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GKGOut As System.Windows.Forms.GroupBox
    Friend WithEvents BtnJDQ As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' On and off images for output 0 are separate picture boxes, presumably shown in turn.
    ''' </summary>
    Friend WithEvents POutOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff0 As System.Windows.Forms.PictureBox

End Class
