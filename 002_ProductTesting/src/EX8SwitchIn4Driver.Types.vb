' Holds the command codes and the per-module data record used by the EX8SwitchIn4Driver class. The
' CommandType enum gives each request kind a fixed integer code. ModuleValue is a plain record of
' public fields with no methods, and its DataType field stores one of those codes next to the
' settings and readings it carries.
Imports System.IO.Ports

Partial Public Class EX8SwitchIn4Driver
    ''' <summary>
    ''' Every member has an explicit value, so reordering members never changes a code. No member
    ''' has 14 or 22, so casting either integer gives an unnamed CommandType value.
    ''' </summary>
    Enum CommandType
        SearchData = 1
        ReadDcs = 2
        ReadElec = 3
        ReadXBHYL = 4
        ReadVxb = 5
        ReadIxb = 6
        ReadXJXS = 7
        ReadXWJ = 8
        ReadMax = 9
        ReadMin = 10
        ClearMaxMin = 11
        ReadWarn = 12
        ReadSwitchIn = 13
        '新关系规约
        ReadJDQOut = 15
        SetSwitchout = 16
        SetJDQOUT = 17
        ReadKGLElec = 18
        ReadPara = 19
        SetPara = 20
        SetElec = 21
        ClearKGLElec = 23
        '预警参数读取
        ReadWarnData = 24
        '预警参数设置
        SetWarnData = 25
        '分时费率设置
        ReadTimeRate = 26
        SetTimeRate = 27
        '费率参数设置
        ReadRatePara = 28
        SetRatePara = 29
        '读写时间
        ReadTime = 30
        SetTime = 31
    End Enum
    ''' <summary>
    ''' The ArrayLists and fixed arrays are created with each instance, so they start empty rather
    ''' than Nothing. ValueHsh, ArrSwitchState and the String fields with no initializer start as
    ''' Nothing.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String         '模式字
        Public ModSetting As String     '设置状态
        Public Addr As Integer          '地址
        ''' <summary>
        ''' These four fields keep their defaults of 250, 5, 1 and 1 until the caller overwrites
        ''' them.
        ''' </summary>
        Public U0 As Integer = 250        '额定电压
        Public I0 As Integer = 5           '额定电流
        Public Ubb As Integer = 1          '电压倍率
        Public Ibb As Integer = 1          '电流倍率
        Public Btl As String            '波特率
        Public Verfy As String          '主动上报，主动召唤
        Public Version As String        '版本号
        Public ModType As String = "EX8+增强型"     '模块类型
        ''' <summary>
        ''' No member has the value 0, so a new instance has an unnamed DataType until a code is
        ''' assigned.
        ''' </summary>
        Public DataType As CommandType             '数据类型
        Public GatherTime As String     '数据采集时间
        ''' <summary>
        ''' ValueHsh is never created here, so calling Add on a new instance throws
        ''' NullReferenceException until a Dictionary is assigned.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        Public BtlIndex485 As Integer
        Public BtlIndex232 As Integer
        '设置电流专用变量
        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean
        '设置时间变量
        Public UpdateTime As String
        Public CrcTime As String
        Public BgLightTime As String
        Public ProtectPWD As String
        Public TestTime As String
        '修改通道......增加索引
        Public VLNindex As Integer
        Public ICTindex As Integer
        '电量距
        Public ElecMC1index As Integer
        Public ElecMC2index As Integer
        '开关量距
        Public JDQMC(3) As Boolean
        Public JDQMCData(3) As String
        '设置时间变量
        Public Years As String
        Public Months As String
        Public Days As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String
        '设置电能
        Public SetElecStr As String = ""
        '电量距
        Public VIHYL As New ArrayList
        Public V1arr As New ArrayList
        Public V2arr As New ArrayList
        Public V3arr As New ArrayList
        Public I1arr As New ArrayList
        Public I2arr As New ArrayList
        Public I3arr As New ArrayList
        ''' <summary>
        ''' XWJ holds eight strings, at indexes 0 to 7.
        ''' </summary>
        Public XWJ(7) As String
        '最大最小
        Public U1Marr As New ArrayList
        Public U2Marr As New ArrayList
        Public U3Marr As New ArrayList
        Public U12Marr As New ArrayList
        Public U23Marr As New ArrayList
        Public U31Marr As New ArrayList
        Public I1Marr As New ArrayList
        Public I2Marr As New ArrayList
        Public I3Marr As New ArrayList
        Public PMarr As New ArrayList
        Public QMarr As New ArrayList
        Public SMarr As New ArrayList
        Public PFMarr As New ArrayList
        Public FMarr As New ArrayList
        Public Dmd_PMarr As New ArrayList
        Public Dmd_QMarr As New ArrayList
        Public Dmd_SMarr As New ArrayList
        '报警数据
        Public Warn(9, 9) As String
        Public WarnInfo As String = ""
        Public WarnCS(9, 8) As String
        '开关量输入
        Public ArrSwitchState As Byte()
        '开关量数据集
        Public DNArr As New ArrayList
        Public DNKGLArr As New ArrayList
        '预警参数设置
        Public WarnStart(8) As String
        Public WarnKG2(8) As String
        Public WarnKG3(8) As String
        Public WarnPara(8) As String
        Public WarnSX(8) As String
        Public WarnData(8) As String

        Public WarnTime As String
        '费率/时段设置
        Public TimeRateHour As Integer
        Public TimeRateMinute As Integer
        Public TimeRateNum As Integer
        ''' <summary>
        ''' RatePara holds 16 Doubles, at indexes 0 to 15, and each starts at 0.
        ''' </summary>
        Public RatePara(15) As Double

    End Class
End Class
