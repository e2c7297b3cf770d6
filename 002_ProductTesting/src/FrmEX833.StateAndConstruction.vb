' Declares the form's private state with its starting values, builds the designer controls in the
' constructor, and frees the designer's component container when the form is disposed.
Imports ProductTesting.WorkLogicTest.ReceivMessage
Imports ProductTesting.DevicePicture
Imports ProductTesting.FrmSearchMod
Imports ProductTesting.WorkLogicTest

Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

    Private Logic As New WorkLogicTest
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True
    Private GPRSOnLineList As New ArrayList
    Private GPRSOffLineList As New ArrayList
    Private mWaitValue As Double = 2
    Private mSendLength As Long = 8
    Private IsFindMod As Boolean = False
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0
    Private IsStopGather As Boolean = True
    Private RealDataQueue As New Queue
    Private AcqInterval As Integer = 1
    Private IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' InitializeComponent creates the designer's controls, so code that uses them must run after
    ''' it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are freed only on an explicit Dispose (disposing True), and only
            ' if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Form is disposed even if freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
