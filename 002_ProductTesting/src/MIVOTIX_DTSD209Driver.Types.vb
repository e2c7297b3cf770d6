' Declares the driver's numbered command codes and a per-device value holder; neither the enum nor
' ModuleValue contains any logic of its own.
Imports System
Imports System.IO.Ports
Imports System.Collections

Partial Public Class MIVOTIX_DTSD209Driver

    Public Enum CommandType
        ''' <summary>
        ''' Numbering starts at 1 and each later member is one more than the one before, so ReadDcs
        ''' is 2 and ReadElec is 3; inserting a member shifts every value after it.
        ''' </summary>
        SearchData = 1 '搜索设备
        ReadDcs
        ReadElec
        ReadDCSSJ
        ReadElecSJ
        ReadSJEelcZHYG
        ReadSJElecZXYG
        ReadSJElecFXYG
        ReadSJElecZHWG1
        ReadSJElecZHWG2
        ReadSJElec4XX
        ReadSJElecWG
        ReadSJElecYG
        ReadPara
        SetPara
        SetSJEelcZHYG
        SetSJElecZXYG
        SetSJElecFXYG
        SetSJElecZHWG1
        SetSJElecZHWG2
        SetSJElec4XX
        SetSJElecWG
        SetSJElecYG
        ReadLostNum
        ReadSJ
        ReadXB1
        ReadXB2
        ReadHis_FH
        ReadHis_FHXB
        ReadHis_DayDJ
        ReadHis_DayJS
        ReadHis_DSDJ
        ReadHis_SSDJ
        ReadHis_ZDDJ
        ReadHis_SJ
        SetSJ
        ReadZHWG
        SetZHWG
        ReaddevType
        SetdevType
        ReadAnalog
        ReadTemp
        ReadST

    End Enum

    Public Class ModuleValue

        Public Length As Long
        Public ModBtl As String
        Public ModSetting As String
        Public Addr As Integer
        ''' <summary>
        ''' U0, I0, Ubb and Ibb start at 250, 5, 1 and 1 when a ModuleValue is created.
        ''' </summary>
        Public U0 As Integer = 250
        Public I0 As Integer = 5
        Public Ubb As Integer = 1
        Public Ibb As Integer = 1
        Public Btl As String
        Public Verfy As String
        Public ModType As String = ""
        Public VER As String = ""
        Public DataType As CommandType
        Public GatherTime As String
        ''' <summary>
        ''' No dictionary is created here, so ValueHsh stays Nothing until something assigns it.
        ''' </summary>
        Public ValueHsh As Dictionary(Of String, String)
        Public BtlIndex As Integer
        Public VerfyIndex As Integer
        Public MCData As Integer
        Public IAfx As Boolean
        Public IBfx As Boolean
        Public ICfx As Boolean
        Public PULSEO As Boolean
        Public ZXStr As String
        ''' <summary>
        ''' Unlike ValueHsh, DNArr is created empty with each instance.
        ''' </summary>
        Public DNArr As New ArrayList
        Public LostNum As Integer
        Public ReadString As Object
        Public PassWord As String
        Public ActPower As String
        Public ForPower1 As String
        Public ForPower2 As String
        Public TimeRateHour As Integer
        Public TimeRateMinute As Integer
        Public TimeRateNum As Integer
        ''' <summary>
        ''' A VB upper bound of 8 gives nine elements, indexes 0 to 8; intST(3) likewise holds four.
        ''' </summary>
        Public intdevTppe(8) As Integer
        Public intST(3) As Integer

    End Class


End Class
