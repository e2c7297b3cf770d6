' Declares the form's working state with its starting values, builds the designer controls in the
' constructor, and releases them on disposal.
Imports System.Net.Sockets
Imports System.Timers
Imports System.IO.Ports
Imports System.Data.OleDb
Imports ProductTesting.CommonMethod

Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

    Private Logic As WorkLogicTest = New WorkLogicTest

    Private isFirstRun As Boolean = True '表示第一次连接服务器下载集中器的信息
    Private mIsUpLoad As Boolean = True
    Dim GPRSOnLineList As ArrayList = New ArrayList
    Dim GPRSOffLineList As ArrayList = New ArrayList
    Private mWaitValue As Double = 2
    Private mSendLength As Long = 8

    Private IsFindMod As Boolean = False
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0
    ''' <summary>
    ''' Starts as True, so gathering begins in the stopped state.
    ''' </summary>
    Private IsStopGather As Boolean = True

    Dim RealDataQueue As Queue = New Queue '实时队列

    Private AcqInterval As Integer = 1 'GPRS采集间隔
    Private IsFirstSelectTab As Boolean = True
    Private ModSTR As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, not from the finalizer, and
            ' only when a component container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
