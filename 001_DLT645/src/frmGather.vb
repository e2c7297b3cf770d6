' Declares the state of a gather form that observes a serial port: four separate WorkLogic
' objects, their data tables, the current tree node, the port and a watch driver; the constructor
' creates the logic objects, parameter list and driver before the designer builds the controls.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb.OleDbConnection
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Partial Public Class FrmGather
    Implements ISerialObserver
#Region "声明、结构声明 2"
    '声明“逻辑层及数据层”的对象
    Private Logic As WorkLogic
    Private Logic_BasicOrder As WorkLogic
    Private Logic_RealOrder As WorkLogic
    Private Logic_RealData As WorkLogic
    Private NowTreeNode As TreeNode
    Private RealID As String
    Private ParaStr As ArrayList
    Private RowIndex As Integer
    Private TXAddr As String
    Private BasicOrderTable As DataTable
    Private RealOrderTable As DataTable
    Private RealDataTable As DataTable
    Private ModDriver As WatchDriver
    Private IsReadNext As Boolean
    Private mSerialPort As SerialPortServer
    Private DataStr As String
#End Region

    ''' <summary>
    ''' Shared, so every form instance sees one value.
    ''' </summary>
    Public Shared DataIn As String
    Public PassWord As String       '密码
    Public UserCode As String       '用户码
    Private SelectRowIndex As Integer

    Public Sub New()
        MyBase.New()
        Logic = New WorkLogic()
        Logic_BasicOrder = New WorkLogic()
        Logic_RealOrder = New WorkLogic()
        Logic_RealData = New WorkLogic
        ParaStr = New ArrayList
        ' These are built before InitializeComponent, so they already exist when the designer code
        ' runs.
        ModDriver = New WatchDriver()
        InitializeComponent()
    End Sub

End Class
