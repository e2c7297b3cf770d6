' Declares the data types the driver shares. ModuleValue is a field-only record that holds one
' module's settings, readings and warning tables. CommandType holds the numeric codes that
' identify each read, set or clear request.
Partial Public Class EX8SwitchOut2Driver
    Inherits SwjDriver
    ''' <summary>
    ''' Holds only public fields and no logic, so any code with an instance may change it. Lists and
    ''' fixed arrays are created with each instance, so callers can add to them at once. ValueHsh
    ''' and ArrSwitchState start as Nothing and must be assigned before use.
    ''' </summary>
    Public Class ModuleValue
        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public Version As String
        Public ModType As String = "EX8+增强型"
        ''' <summary>
        ''' Defaults to 0, which matches no CommandType member because the codes start at 1.
        ''' </summary>
        Public DataType As CommandType
        Public GatherTime As String

        Public ValueHsh As Dictionary(Of String, String)
        Public BtlIndex485 As Integer
        Public BtlIndex232 As Integer

        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean

        Public UpdateTime As String
        Public CrcTime As String
        Public BgLightTime As String
        Public ProtectPWD As String
        Public TestTime As String

        Public VLNindex As Integer
        Public ICTindex As Integer
        Public ElecMC1index As Integer
        Public ElecMC2index As Integer

        ''' <summary>
        ''' VB array bounds are upper indexes, so each of these holds four entries, 0 to 3.
        ''' </summary>
        Public JDQMC(3) As Boolean
        Public JDQMCData(3) As String

        Public Years As String
        Public Months As String
        Public Days As String
        Public Hours As String
        Public Minutes As String
        Public Seconds As String

        Public SetElecStr As String = ""
        Public VIHYL As New ArrayList
        Public V1arr As New ArrayList
        Public V2arr As New ArrayList
        Public V3arr As New ArrayList
        Public I1arr As New ArrayList
        Public I2arr As New ArrayList
        Public I3arr As New ArrayList

        Public XWJ(7) As String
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

        ''' <summary>
        ''' Ten by ten entries, indexes 0 to 9 in both dimensions.
        ''' </summary>
        Public Warn(9, 9) As String
        Public WarnInfo As String = ""
        Public WarnCS(9, 8) As String '预警二维数组信息

        Public ArrSwitchState() As Byte
        Public DNArr As New ArrayList
        Public DNKGLArr As New ArrayList

        ''' <summary>
        ''' These six arrays each hold nine entries, indexes 0 to 8.
        ''' </summary>
        Public WarnStart(8) As String
        Public WarnKG2(8) As String
        Public WarnKG3(8) As String
        Public WarnPara(8) As String
        Public WarnSX(8) As String
        Public WarnData(8) As String
        Public WarnTime As String

        Public TimeRateHour As Integer
        Public TimeRateMinute As Integer
        Public TimeRateNum As Integer
        ''' <summary>
        ''' Sixteen entries, indexes 0 to 15.
        ''' </summary>
        Public RatePara(15) As Double

    End Class
    Public Enum CommandType
        SearchData = &H1
        ReadDcs = &H2
        ReadElec = &H3
        ReadXBHYL = &H4
        ReadVxb = &H5
        ReadIxb = &H6
        ReadXJXS = &H7

        ReadXWJ = &H8

        ReadMax = &H9
        ReadMin = &HA
        ClearMaxMin = &HB
        ReadWarn = &HC
        ReadSwitchIn = &HD
        ReadSwithcOut = &HE
        ReadJDQOut = &HF
        SetSwitchout = &H10
        SetJDQOUT = &H11
        ReadKGLElec = &H12
        ReadPara = &H13
        SetPara = &H14
        SetElec = &H15

        ''' <summary>
        ''' No member takes &amp;H16, so a code of 22 converts to an unnamed CommandType value.
        ''' </summary>
        ClearKGLElec = &H17
        ReadWarnData = &H18
        SetWarnData = &H19
        ''' <summary>
        ''' These decimal codes continue the hex run: 26 is &amp;H1A after SetWarnData's &amp;H19,
        ''' up to 29 as &amp;H1D, just before ReadTime's &amp;H1E.
        ''' </summary>
        ReadTimeRate = 26
        SetTimeRate = 27
        ReadRatePara = 28
        SetRatePara = 29

        ReadTime = &H1E
        SetTime = &H1F
    End Enum
End Class
