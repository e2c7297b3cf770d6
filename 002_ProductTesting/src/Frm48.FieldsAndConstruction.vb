' Holds the form's state fields with their starting values, and builds and releases its
' designer-made controls.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Security.Cryptography

Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Dim Logic As New WorkLogicTest
    Dim LogicLL As New WorkLogic

    Dim isFirstRun As Boolean = True

    Dim mIsUpLoad As Boolean = True

    '可能在线的集中器
    Dim GPRSOnLineList As New ArrayList

    Dim GPRSOffLineList As New ArrayList


    Dim mWaitValue As Double = 2

    Dim IsFindMod As Boolean = False

    Dim IsStopSingleSearch As Boolean = False

    Dim LoopModNum As Integer = 0

    Dim IsStopGather As Boolean = True

    Dim RealDataQueue As New Queue

    Dim AcqInterval As Integer = 1          '采样时隔，默认为1分钟

    Dim OutIHsh As New Hashtable

    Dim OutBBhsh As New Hashtable

    Dim OutUhsh As New Hashtable


    Dim IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' Creates the designer's controls and the components container that Dispose later frees.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are freed only on an explicit Dispose, not from the finalizer,
            ' and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
