' Sets up the form's starting state by declaring and initializing the fields that the other parts
' of this partial class share, and handles building and disposing the form.
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Private Logic As New WorkLogicTest                                                                '工作逻辑
    Private isFirstRun As Boolean = True

    '****************************GPRS读集中器列表********************************
    '抄读设置
    Private mIsUpLoad As Boolean = True                                                     '采集的数据可上传   

    ''' <summary>
    ''' ArrayList stores items as Object, so readers must cast each entry back to its real type.
    ''' </summary>
    Private GPRSOnLineList As New ArrayList                             '在线名单
    Private GPRSOffLineList As New ArrayList                            '离线名单
    Private mWaitValue As Double = 2                                    '延时2秒
    Private mSendLength As Long = 8

    Private IsFindMod As Boolean = False                                '是否搜到集中器
    Private IsStopSingleSearch As Boolean = False                       '单个查找
    Private LoopModNum As Integer = 0                                   '循环读取次数

    '抄读设置    
    '******************************************************************************

    '**********************GPRS批量控制*************************************************

    Private IsStopGather As Boolean = True                      ' 是否停止抄读
    ''' <summary>
    ''' Non-generic Queue, so items come out as Object in the order they were added.
    ''' </summary>
    Private RealDataQueue As New Queue
    '**********************GPRS批量控制*************************************************

    '****************************集中器操作********************************
    Private AcqInterval As Integer = 1                           '定时采集时间

    '****************************集中器操作********************************

    Private IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' InitializeComponent creates the designer's controls, so any code that touches controls must
    ''' run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing if the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form always releases its resources, even if disposing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
