Imports Aspose.Cells
Imports System.IO.Ports
Imports System.Collections
Imports ProductTesting.NewCommand

Partial Public Class FrmTest
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so components are only touched on an explicit
            ' Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base Dispose runs in Finally so the form's own window handle is still released if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

    ''' <summary>
    ''' Created by the field initializer, before InitializeComponent runs in New.
    ''' </summary>
    Private Logic As New WorkLogicTest

#Region "变量"

    Dim isFirstRun As Boolean = True
    Dim mIsUpLoad As Boolean = True
    '''<summary>
    ''' GPRS在线列表
    ''' </summary>
    ''' <remarks></remarks>
    Dim GPRSOnLineList As New ArrayList

    ''' <summary>
    ''' GPRS不在线列表
    ''' </summary>
    ''' <remarks></remarks>
    Dim GPRSOffLineList As New ArrayList

    ''' <summary>
    '''  延时
    ''' </summary>
    ''' <remarks></remarks>
    Dim mWaitValue As Double = 2

    ''' <summary>
    ''' 是否搜到模块
    ''' </summary>
    ''' <remarks></remarks>
    Dim IsFindMod As Boolean = False

    ''' <summary>
    ''' 是否停止单个搜表
    ''' </summary>
    ''' <remarks></remarks>
    Dim IsStopSingleSearch As Boolean = False

    ''' <summary>
    ''' 循环采集上位机方式的模块个数
    ''' </summary>
    ''' <remarks></remarks>
    Dim LoopModNum As Integer = 0

    ''' <summary>
    ''' 是否停止采集
    ''' </summary>
    ''' <remarks></remarks>
    Dim IsStopGather As Boolean = True

    ''' <summary>
    ''' Non-generic Queue, so items come out as Object and must be cast by the reader.
    ''' </summary>
    Dim RealDataQueue As New Queue

    ''' <summary>
    ''' 采集间隔
    ''' </summary>
    ''' <remarks></remarks>
    Dim AcqInterval As Integer = 1

    ''' <summary>
    ''' 是否第一次点击不同的tab
    ''' </summary>
    ''' <remarks></remarks>
    Dim IsFirstSelectTab As Boolean = True
#End Region

End Class
