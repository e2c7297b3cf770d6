' Declares the form's per-instance state (flags, lists, a queue, wait and interval values), runs
' designer setup in the constructor, and releases the designer components on disposal.
Imports Sys.Mdi.SQLite
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports Aspose.Cells

Partial Public Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Private Logic As New WorkLogicTest
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True
    Private GPRSOnLineList As New ArrayList

    Private GPRSOffLineList As New ArrayList

    Private mWaitValue As Double = 2

    '是否为寻找表
    Private IsFindMod As Boolean = False
    '是否停止单台寻找 
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0
    '是否停止采集
    Private IsStopGather As Boolean = True
    Private RealDataQueue As New Queue
    Private AcqInterval As Integer = 1
    '校准时判断是否第一次进入标签
    Private IsFirstSelectTab As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form still disposes even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
