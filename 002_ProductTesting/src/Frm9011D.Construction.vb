' Holds the form's starting state in private fields, a constructor that builds the designer
' controls through InitializeComponent, and a Dispose override that releases the designer
' component container before the base form cleans up.
Imports System.Data.OleDb

''' <summary>
''' 9011D电表面板(手表误差测试，GDW346-2009,多功能电能表现场检测装置)
''' </summary>
''' <remarks></remarks>
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

#Region "私有变量"
    Private Logic As New WorkLogicTest()
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True '是否需要上载
    Private GPRSOnLineList As New ArrayList()
    Private GPRSOffLineList As New ArrayList()

    Private mWaitValue As Double = 2.0
    Private mSendLength As Long = 8 '正常的发送数据长度
    Private IsFindMod As Boolean = False
    Private IsStopSingleSearch As Boolean = False '是否停止搜索
    Private LoopModNum As Integer = 0 '循环的模块ID
    Private IsStopGather As Boolean = True '是否停止采集数据

    Private RealDataQueue As New Queue()

    Private AcqInterval As Integer = 1 ' 采集间隔
    Dim IsFirstSelectTab As Boolean = True

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even when components.Dispose throws, and components
        ' is released only on an explicit dispose, when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
