' One part of the partial form FrmLCDGDTSD209. The constructor builds its controls, Dispose
' releases the component container, and the fields hold flags, lists, a queue and numeric settings
' shared by the form's methods.
Imports ClassLibrary.DLT645
Imports ClassLibrary.Public
Imports System.IO.Ports
Imports ClassLibrary.DLT645_2007

Partial Public Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    Private Logic As New WorkLogicTest()
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True

    Private GPRSOnLineList As New ArrayList
    Private GPRSOffLineList As New ArrayList

    Private mWaitValue As Double = 2

    '搜索到表标志
    Private IsFindMod As Boolean = False
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0

    Private IsStopGather As Boolean = True
    Private RealDataQueue As New Queue
    Private AcqInterval As Integer = 1
    Private IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run here before any of the form's controls are used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only when disposing is True and it exists. The Finally
            ' block still runs the base Dispose if that release throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
