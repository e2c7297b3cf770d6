' Holds the shared settings and helpers of a device test program that keeps readings in a local
' Jet database, builds and checks serial frames, and converts raw device bytes to numbers. Test
' setup first calls CreateTestSaveTable and CreateTestRealTable for the model in EquipData. The
' UpdateReal routines then keep one current row per address in the real-time table, and SaveHis
' copies those rows into the history table. Frames get a CRC from AddCrc, are checked by
' JudgeCheck, can be trimmed by the HongWArr functions and are echoed to FrmMsg by AddArr, which
' also keeps the last frame text in BWa. The database helpers read module fields such as P_BTL,
' ComSettings, UserName and EquipData, so these must be set first, and they log failures through
' RecordError instead of throwing.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Collections.Generic

Module LocalData

    ''' <summary>
    ''' Jet 4.0 OLE DB connection string for Test.mdb in the program's startup folder. The path is
    ''' fixed when the module first initializes, so the database file must sit next to the
    ''' executable.
    ''' </summary>
    Public ConstrTest As String = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & Application.StartupPath.Trim & "\Test.mdb"
    ''' <summary>
    ''' Created once from ConstrTest when the module initializes and shared by every caller. This
    ''' module only constructs it and never opens it.
    ''' </summary>
    Public con As New OleDbConnection(ConstrTest)
    ''' <summary>
    ''' The value CheckTest switches CreateTestSaveTable, CreateTestRealTable and SaveHis to the
    ''' tables whose names end in test and Realtest instead of the normal ones.
    ''' </summary>
    Public UserName As String = ""
    Public UserPassword As String = ""
    Public IsCustomer As Boolean = False
    Public service As New UpdateService1.Service()
    ''' <summary>
    ''' EquipData.ModName gives the base table name that the table-creation routines and SaveHis
    ''' use.
    ''' </summary>
    Public EquipData As New EquipInfo
    ''' <summary>
    ''' Module-wide instance. Each database routine here assigns a new WorkLogicTest to it before
    ''' use, and SaveHis declares its own local one, so no state passes between calls through this
    ''' field.
    ''' </summary>
    Dim Logic As New WorkLogicTest()
    ''串口变量
    ''' <summary>
    ''' 配置串口
    ''' </summary>
    ''' <remarks></remarks>

    Public P_BTL As Integer
    ''' <summary>
    ''' Together with P_BTL, this is written into the 通讯方式 column as "P_BTL,ComSettings" by the
    ''' UpdateReal routines. It must be set before they run, because calling Trim on an unset string
    ''' fails and the update is then only logged.
    ''' </summary>
    Public ComSettings As String
    Public PortName As String
    ''' <summary>
    ''' Hex text of the frame last passed to AddArr, with a TX: or RX: prefix. Every AddArr call
    ''' clears it first.
    ''' </summary>
    Public BWa As String
    Public IsComOpen As Boolean = False
    ''' <summary>
    ''' Lock object for RecordError, so that writes from several threads append whole lines one at a
    ''' time.
    ''' </summary>
    Private txtobj As New Object() ''锁定记录错误日志
    ''测试变量
    Public CommandName As String = "" ''用于取消正在检定的指令
    Public IsHongWai As Boolean = False
    Public IsHongWaiDDSD114 As Boolean = False
    Public DcsMaxV As Double ''多功能默认电压上限，后期从配置读取
    Public IsGather As Boolean()
    ''' <summary>
    ''' An upper bound of 7 gives eight flags, indices 0 to 7. BJZT below has upper bound 8 and so
    ''' holds nine slots.
    ''' </summary>
    Public XJXS(7) As Boolean ''相继低限告警标识，true表示已经告过低限告警，不能再进行相继故障告警或事件告警
    Public BJZT(8) As Object

    ''4x功率模块通道
    Public ModAddr() As Integer

    Public ModU0() As Integer
    Public ModI0() As Double
    Public Modubb() As Integer
    Public ModIbb() As Integer

    Public KZZIndex As Integer

    ''交流采样仪EX8反应慢通道
    Public EX8WarnStart(8) As String

    Public SerialPort1 As System.IO.Ports.SerialPort

    ''' <summary>
    ''' Busy-waits for Interval milliseconds while pumping the Windows message loop, so the form
    ''' keeps repainting but the calling thread stays busy. Example: Interval 50 becomes 500000
    ''' ticks of 100 ns, and the loop ends once Date.Now has moved 50 ms. DoEvents lets other event
    ''' handlers run during the wait, including handlers that re-enter this code.
    ''' </summary>
    Public Sub Delay(ByRef Interval As Double)
        Dim d_Start As Date
        Dim ns As Double
        d_Start = Date.Now
        ns = Interval * 10000 '毫秒转为100纳秒为单位的刻度
        While (Date.Now.Ticks - d_Start.Ticks) < ns
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

#Region "数据库操作"

    ''' <summary>
    ''' 更新数据库实时表
    ''' </summary>
    ''' <param name="Addr">地址</param>
    ''' <param name="ModName">设备型号</param>
    ''' <param name="Hsh">索引名称,值和单位</param>
    ''' <param name="CommModel">通讯模式</param>
    ''' <remarks></remarks>
    Public Function UpdateReal(ByVal Addr As String, ByVal ModName As String, ByVal Hsh As Dictionary(Of String, String), _
                               ByVal CommModel As String, ByVal IsTest As Boolean)

        ' Inserts or updates the single real-time row for an address. Hsh maps a column name to a
        ' value text. The table must already exist, and it is looked up by address only. The
        ' function has no return type and never assigns one, so callers get Nothing back.
        Try
            Dim Sql As String = ""
            Dim tableName As String = ""
            If IsTest = True Then
                ' With IsTest the table is ModName & "Realtest", otherwise ModName & "Real". The
                ' table must already exist.
                tableName = ModName & "Realtest"
            Else
                tableName = ModName & "Real"
            End If
            ''先检查实时表是否包含该地址数据
            If Addr.Contains(",") Then
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Split(",")(0).Trim.Replace("'", "''") & "' and " & _
                                            "路数='" & Addr.Split(",")(1).Trim.Replace("'", "''") & "'"
            Else
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Trim.Replace("'", "''") & "'"
            End If
            Logic = New WorkLogicTest()
            ' Only the first returned row is ever changed. If more than one row matches, the
            ' others are left as they are.
            Dim Tab As DataTable = Logic.GetDataTable(Sql)
            Dim RR As DataRow
            If Tab.Rows.Count > 0 Then ''所以信息都要保留，检查该地址有无设备的数据，如果有，就覆盖式更新，设备只能当前访问一个，更新时用地址即可保证数值是最新的。
                ' Addr is appended to the date format string, so the digits and comma of an
                ' address such as 5,2 are copied literally after the 14-digit timestamp. Letters
                ' in Addr would be read as date format specifiers.
                Tab.Rows(0)("编号") = Now.ToString("yyyyMMddHHmmss" & Addr.ToString.Trim) ''每个地址只保留一条实时数据，所以一个地址数据更新不成功，则下次该地址更新还是当前行
                Tab.Rows(0)("通讯类型") = CommModel.Trim
                Tab.Rows(0)("通讯方式") = P_BTL.ToString.Trim & "," & ComSettings.Trim
                If Addr.Contains(",") Then
                    Tab.Rows(0)("地址") = Addr.Split(",")(0)
                    Tab.Rows(0)("路数") = Addr.Split(",")(1)
                Else
                    Tab.Rows(0)("地址") = Addr
                End If
                ''取出设备时间，只取一个，由于是地址实时表更新，所以只取一个时间
                Dim Ss = Hsh.Values(0).ToString.Trim.Split(",")
                If Ss.Length = 3 Then Tab.Rows(0)("采集时间") = Ss(2)
                Dim MName As String = ""
                '遍历设备index,赋值
                For c = 4 To Tab.Columns.Count - 1
                    MName = Tab.Columns(c).ColumnName.Trim
                    For h = 0 To Hsh.Count - 1
                        If MName = Hsh.Keys(h).ToString.Trim Then
                            Dim Sv = Hsh.Values(h).ToString.Trim.Split(",")
                            If Sv.Length = 3 Then
                                Tab.Rows(0)(MName) = Sv(0)
                                ' On the update path, 采集时间 is overwritten by every matched value.
                                ' It therefore ends up holding the time of the last matched column
                                ' in column order.
                                Tab.Rows(0)("采集时间") = Sv(2)
                            End If
                            Exit For
                        End If
                    Next

                Next
                Logic.Edit(Tab)
            Else
                ' Insert path: it fills the same fields as the update path, but 采集时间 comes only
                ' from the first Hsh value and the matched values do not change it.
                RR = Tab.NewRow
                RR("编号") = Now.ToString("yyyyMMddHHmmss" & Addr.ToString.Trim)
                RR("通讯类型") = CommModel.Trim
                RR("通讯方式") = P_BTL.ToString.Trim & "," & ComSettings.Trim
                If Addr.Contains(",") Then
                    RR("地址") = Addr.Split(",")(0)
                    RR("路数") = Addr.Split(",")(1)
                Else
                    RR("地址") = Addr
                End If
                ''取出设备时间，只取一个，由于是地址实时表更新，所以只取一个时间
                Dim S1 = Hsh.Values(0).ToString.Trim.Split(",")
                If S1.Length = 3 Then RR("采集时间") = S1(2)

                Dim Mn As String = ""
                '遍历设备index,赋值
                For c = 4 To Tab.Columns.Count - 1
                    Mn = Tab.Columns(c).ColumnName.Trim
                    For h = 0 To Hsh.Count - 1
                        If Mn = Hsh.Keys(h).ToString.Trim Then
                            Dim S2 = Hsh.Values(h).ToString.Trim.Split(",")
                            If S2.Length = 3 Then
                                RR(Mn) = S2(0)

                            End If
                            Exit For
                        End If
                    Next

                Next

                Tab.Rows.Add(RR)
                Logic.Add(Tab)
            End If
        Catch ex As Exception
            ' Any failure, such as a missing table or column or a malformed Addr, is written to
            ' error.txt and swallowed. The caller gets no signal.
            RecordError("函数UpdateReal存储实时数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try


    End Function
    Public Function UpdateReal9017(ByVal Addr As String, ByVal ModName As String, ByVal Hsh As Dictionary(Of String, String), _
                           ByVal CommModel As String, ByVal IsTest As Boolean)

        ' Writes extra channel values into a row that already exists for the address. If no row
        ' matches, the empty Else branch means nothing is written, so UpdateReal must have created
        ' the row first.
        Try
            Dim Sql As String = ""
            Dim tableName As String = ""
            If IsTest = True Then
                tableName = ModName & "Realtest"
            Else
                tableName = ModName & "Real"
            End If
            ''先检查实时表是否包含该地址数据
            If Addr.Contains(",") Then
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Split(",")(0).Trim.Replace("'", "''") & "' and " & _
                                            "路数='" & Addr.Split(",")(1).Trim.Replace("'", "''") & "'"
            Else
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Trim.Replace("'", "''") & "'"
            End If
            Logic = New WorkLogicTest()
            Dim Tab As DataTable = Logic.GetDataTable(Sql)
            If Tab.Rows.Count > 0 Then ''所以信息都要保留，检查该地址有无设备的数据，如果有，就覆盖式更新，设备只能当前访问一个，更新时用地址即可保证数值是最新的。
                Dim MName As String = ""
                '遍历设备index,赋值
                For h = 0 To Hsh.Count - 1
                    ' Values are taken in the dictionary's enumeration order, and their keys are
                    ' not checked. The first value goes to 通道8 and the second to 通道9, so three
                    ' entries fill 通道8 to 通道10. Sv(0) is used without checking the part count, so
                    ' a value with no comma is stored whole.
                    MName = "通道" & CStr(h + 8).Trim ''地址第二行先存 通道8--通道15
                    Dim Sv = Hsh.Values(h).ToString.Trim.Split(",")
                    Tab.Rows(0)(MName) = Sv(0)
                Next
                Logic.Edit(Tab)
            Else
            End If
        Catch ex As Exception
            RecordError("函数UpdateReal存储实时数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try


    End Function
    Public Function UpdateReal9133(ByVal Addr As String, ByVal ModName As String, ByVal Hsh As Dictionary(Of String, String), _
                           ByVal CommModel As String, ByVal IsTest As Boolean, ByVal ParaType As String, ByVal XBType As String)

        ' Same insert-or-update as UpdateReal, but the row is also keyed by 参数类型 and 谐波类型. One
        ' address therefore keeps a separate real-time row for each pair of parameter type and
        ' harmonic type.
        Try
            Dim Sql As String = ""
            Dim tableName As String = ""
            If IsTest = True Then
                tableName = ModName & "Realtest"
            Else
                tableName = ModName & "Real"
            End If
            ''先检查实时表是否包含该地址数据
            If Addr.Contains(",") Then
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Split(",")(0).Trim.Replace("'", "''") & "' and " & _
                                            "路数='" & Addr.Split(",")(1).Trim.Replace("'", "''") & "'"
            Else
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Trim.Replace("'", "''") & "'"
            End If
            ' The two extra filters are appended to either address form, for example 地址='5' and
            ' 路数='2' and 参数类型='…' and 谐波类型='…'. Both values are quote-escaped in the same way as
            ' the address.
            Sql &= " and 参数类型='" & ParaType.Trim.Replace("'", "''") & "' and " & _
                                  "谐波类型='" & XBType.Trim.Replace("'", "''") & "'"
            Logic = New WorkLogicTest()
            Dim Tab As DataTable = Logic.GetDataTable(Sql)
            Dim RR As DataRow
            If Tab.Rows.Count > 0 Then ''所以信息都要保留，检查该地址有无设备的数据，如果有，就覆盖式更新，设备只能当前访问一个，更新时用地址即可保证数值是最新的。
                Tab.Rows(0)("编号") = Now.ToString("yyyyMMddHHmmss" & Addr.ToString.Trim) ''每个地址只保留一条实时数据，所以一个地址数据更新不成功，则下次该地址更新还是当前行
                Tab.Rows(0)("通讯类型") = CommModel.Trim
                Tab.Rows(0)("通讯方式") = P_BTL.ToString.Trim & "," & ComSettings.Trim
                If Addr.Contains(",") Then
                    Tab.Rows(0)("地址") = Addr.Split(",")(0)
                    Tab.Rows(0)("路数") = Addr.Split(",")(1)
                Else
                    Tab.Rows(0)("地址") = Addr
                End If
                Tab.Rows(0)("参数类型") = ParaType.Trim
                Tab.Rows(0)("谐波类型") = XBType.Trim
                ''取出设备时间，只取一个，由于是地址实时表更新，所以只取一个时间
                Dim Ss = Hsh.Values(0).ToString.Trim.Split(",")
                If Ss.Length = 3 Then Tab.Rows(0)("采集时间") = Ss(2)
                Dim MName As String = ""
                '遍历设备index,赋值
                For c = 4 To Tab.Columns.Count - 1
                    MName = Tab.Columns(c).ColumnName.Trim
                    For h = 0 To Hsh.Count - 1
                        If MName = Hsh.Keys(h).ToString.Trim Then
                            Dim Sv = Hsh.Values(h).ToString.Trim.Split(",")
                            If Sv.Length = 3 Then
                                Tab.Rows(0)(MName) = Sv(0)
                                Tab.Rows(0)("采集时间") = Sv(2)
                            End If
                            Exit For
                        End If
                    Next

                Next
                Logic.Edit(Tab)
            Else
                ' The new row stores the trimmed parameter and harmonic types, so a later call
                ' with the same pair finds this row and takes the update path.
                RR = Tab.NewRow
                RR("编号") = Now.ToString("yyyyMMddHHmmss" & Addr.ToString.Trim)
                RR("通讯类型") = CommModel.Trim
                RR("通讯方式") = P_BTL.ToString.Trim & "," & ComSettings.Trim
                If Addr.Contains(",") Then
                    RR("地址") = Addr.Split(",")(0)
                    RR("路数") = Addr.Split(",")(1)
                Else
                    RR("地址") = Addr
                End If
                RR("参数类型") = ParaType.Trim
                RR("谐波类型") = XBType.Trim
                ''取出设备时间，只取一个，由于是地址实时表更新，所以只取一个时间
                Dim S1 = Hsh.Values(0).ToString.Trim.Split(",")
                If S1.Length = 3 Then RR("采集时间") = S1(2)

                Dim Mn As String = ""
                '遍历设备index,赋值
                For c = 4 To Tab.Columns.Count - 1
                    Mn = Tab.Columns(c).ColumnName.Trim
                    For h = 0 To Hsh.Count - 1
                        If Mn = Hsh.Keys(h).ToString.Trim Then
                            Dim S2 = Hsh.Values(h).ToString.Trim.Split(",")
                            If S2.Length = 3 Then
                                RR(Mn) = S2(0)

                            End If
                            Exit For
                        End If
                    Next

                Next

                Tab.Rows.Add(RR)
                Logic.Add(Tab)
            End If
        Catch ex As Exception
            RecordError("函数UpdateReal存储实时数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try


    End Function
    Public Function UpdateRealP(ByVal Addr As String, ByVal ModName As String, ByVal Hsh As Dictionary(Of String, String), _
                               ByVal CommModel As String, ByVal IsTest As Boolean, ByVal ProType As String)

        ' Same insert-or-update as UpdateReal, and it also stores ProType in 协议类型. The lookup
        ' filters only on address and 路数, not on the protocol type, so one row per address is
        ' shared and a call with a different ProType overwrites it.
        Try
            Dim Sql As String = ""
            Dim tableName As String = ""
            If IsTest = True Then
                tableName = ModName & "Realtest"
            Else
                tableName = ModName & "Real"
            End If
            ''先检查实时表是否包含该地址数据
            If Addr.Contains(",") Then
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Split(",")(0).Trim.Replace("'", "''") & "' and " & _
                                            "路数='" & Addr.Split(",")(1).Trim.Replace("'", "''") & "'"
            Else
                Sql = "select * from " & tableName.Trim & " where 地址='" & Addr.Trim.Replace("'", "''") & "'"
            End If
            Logic = New WorkLogicTest()
            Dim Tab As DataTable = Logic.GetDataTable(Sql)
            Dim RR As DataRow
            If Tab.Rows.Count > 0 Then ''所以信息都要保留，检查该地址有无设备的数据，如果有，就覆盖式更新，设备只能当前访问一个，更新时用地址即可保证数值是最新的。
                Tab.Rows(0)("编号") = Now.ToString("yyyyMMddHHmmss" & Addr.ToString.Trim) ''每个地址只保留一条实时数据，所以一个地址数据更新不成功，则下次该地址更新还是当前行
                Tab.Rows(0)("通讯类型") = CommModel.Trim
                Tab.Rows(0)("通讯方式") = P_BTL.ToString.Trim & "," & ComSettings.Trim
                If Addr.Contains(",") Then
                    Tab.Rows(0)("地址") = Addr.Split(",")(0)
                    Tab.Rows(0)("路数") = Addr.Split(",")(1)
                Else
                    Tab.Rows(0)("地址") = Addr
                End If
                Tab.Rows(0)("协议类型") = ProType.Trim
                ''取出设备时间，只取一个，由于是地址实时表更新，所以只取一个时间
                Dim Ss = Hsh.Values(0).ToString.Trim.Split(",")
                If Ss.Length = 3 Then Tab.Rows(0)("采集时间") = Ss(2)
                Dim MName As String = ""
                '遍历设备index,赋值
                For c = 4 To Tab.Columns.Count - 1
                    MName = Tab.Columns(c).ColumnName.Trim
                    For h = 0 To Hsh.Count - 1
                        If MName = Hsh.Keys(h).ToString.Trim Then
                            Dim Sv = Hsh.Values(h).ToString.Trim.Split(",")
                            If Sv.Length = 3 Then
                                Tab.Rows(0)(MName) = Sv(0)
                                Tab.Rows(0)("采集时间") = Sv(2)
                            End If
                            Exit For
                        End If
                    Next

                Next
                Logic.Edit(Tab)
            Else
                RR = Tab.NewRow
                RR("编号") = Now.ToString("yyyyMMddHHmmss" & Addr.ToString.Trim)
                RR("通讯类型") = CommModel.Trim
                RR("通讯方式") = P_BTL.ToString.Trim & "," & ComSettings.Trim
                If Addr.Contains(",") Then
                    RR("地址") = Addr.Split(",")(0)
                    RR("路数") = Addr.Split(",")(1)
                Else
                    RR("地址") = Addr
                End If
                ''取出设备时间，只取一个，由于是地址实时表更新，所以只取一个时间
                Dim S1 = Hsh.Values(0).ToString.Trim.Split(",")
                If S1.Length = 3 Then RR("采集时间") = S1(2)
                RR("协议类型") = ProType.Trim
                Dim Mn As String = ""
                '遍历设备index,赋值
                For c = 4 To Tab.Columns.Count - 1
                    Mn = Tab.Columns(c).ColumnName.Trim
                    For h = 0 To Hsh.Count - 1
                        If Mn = Hsh.Keys(h).ToString.Trim Then
                            Dim S2 = Hsh.Values(h).ToString.Trim.Split(",")
                            If S2.Length = 3 Then
                                RR(Mn) = S2(0)

                            End If
                            Exit For
                        End If
                    Next

                Next

                Tab.Rows.Add(RR)
                Logic.Add(Tab)
            End If
        Catch ex As Exception
            RecordError("函数UpdateReal存储实时数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try


    End Function
    ''' <summary>
    ''' 创建测试历史表
    ''' </summary>
    ''' <param name="Colstr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateTestSaveTable(ByVal Colstr As String) As Boolean
        ' Makes sure the history table named after EquipData.ModName exists, and creates it from
        ' Colstr with key column 编号 when it is missing. It returns True unless a step throws; in
        ' that case the error is logged and the function returns False.
        Try
            Logic = New WorkLogicTest()
            Dim tablename As Boolean
            ' For the CheckTest user, only the existence of the table ModName plus test is
            ' queried. The result in tablename is not used, and nothing is created.
            If UserName = "CheckTest" Then '检查系统运用情况
                ' MSysObjects is Jet's catalog table. type=1 with flags=0 matches ordinary local
                ' tables, so the query finds a name only when a table with exactly that name
                ' exists.
                Dim sql As String = "select name from MSysObjects where type=1 and flags=0 and name='" & EquipData.ModName.Trim.Replace("'", "''") & "test'"
                tablename = Logic.SelectTableName(sql)
            Else
                Dim sql As String = "select name from MSysObjects where type=1 and flags=0 and name='" & EquipData.ModName.Trim.Replace("'", "''") & "'"
                Dim TestB As Boolean = Logic.SelectTableName(sql)
                If TestB = False Then
                    Logic.CreateTable(EquipData.ModName.Trim, "编号", True, Colstr)
                    ' The indexes on 采集时间 (descending) and 地址 (ascending) are created only
                    ' together with a new table. An existing table keeps whatever indexes it
                    ' already has.
                    sql = "CREATE   INDEX 采集时间1 ON " & EquipData.ModName.Trim & " (采集时间 desc)"
                    Logic.CmdExecute(sql)
                    sql = "CREATE   INDEX 地址1 ON " & EquipData.ModName.Trim & " (地址 asc)"
                    Logic.CmdExecute(sql)
                End If
            End If


            Return True
        Catch ex As Exception
            Dim s As String = EquipData.ModName.Trim & "函数CreateTestTable创建表 报错:" & ex.Message & "时间:" & Now.ToString
            RecordError(s)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 创建实时测试表
    ''' </summary>
    ''' <param name="ColStr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateTestRealTable(ByVal ColStr As String) As Boolean
        ' Prepares the real-time table ModName plus Real for a test run. It creates the table when
        ' it is missing and empties it when it exists. UpdateReal only selects from and writes to
        ' this table, so this must run before it. The result is True, or False after a logged
        ' error.
        Try
            Logic = New WorkLogicTest()
            Dim tablename As Boolean
            ' For the CheckTest user, only the existence of the Realtest table is queried, and it
            ' is neither created nor cleared.
            If UserName = "CheckTest" Then '检查系统运用情况
                Dim sql As String = "select name from MSysObjects where type=1 and flags=0 and name='" & EquipData.ModName.Trim.Replace("'", "''") & "Realtest'"
                tablename = Logic.SelectTableName(sql)
            Else
                Dim sql As String = ""
                Dim TestB As Boolean = False
                sql = "select name from MSysObjects where type=1 and flags=0 and name='" & EquipData.ModName.Trim.Replace("'", "''") & "Real'"
                TestB = Logic.SelectTableName(sql)
                If TestB = False Then
                    Logic.CreateTable(EquipData.ModName.Trim & "Real", "编号", True, ColStr)
                    sql = "CREATE   INDEX 采集时间1 ON " & EquipData.ModName.Trim & "Real (采集时间 desc)"
                    Logic.CmdExecute(sql)
                    sql = "CREATE   INDEX 地址1 ON " & EquipData.ModName.Trim & "Real (地址 asc)"
                    Logic.CmdExecute(sql)
                Else
                    ' For an existing table, every row is loaded, marked deleted and handed to
                    ' Logic.Delete. Each test run therefore starts with no real-time rows, and the
                    ' first UpdateReal for each address takes the insert path.
                    sql = "select * from " & EquipData.ModName.Trim & "Real"
                    Logic = New WorkLogicTest()
                    Dim TableT As DataTable = Logic.GetDataTable(sql)
                    For Each s As DataRow In TableT.Rows
                        s.Delete()
                    Next
                    Logic.Delete(TableT)
                End If
            End If


            Return True
        Catch ex As Exception
            Dim s As String = EquipData.ModName.Trim & "函数CreateTestTable创建表 报错:" & ex.Message & "时间:" & Now.ToString
            RecordError(s)
            Return False
        End Try
    End Function

    Public Function SaveHis()
        ' Copies every row of the current model's real-time table into its history table, or into
        ' the test and Realtest pair for CheckTest. The function has no return type and assigns no
        ' value, so it returns Nothing, and failures are only logged.
        Try
            ' This local instance shadows the module-level Logic, so the routine leaves the shared
            ' one untouched.
            Dim Logic As New WorkLogicTest()
            Dim T1 As String = ""
            Dim T2 As String = ""
            If UserName = "CheckTest" Then  ''检查运用情况
                T1 = EquipData.ModName.Trim & "test"
                T2 = EquipData.ModName.Trim & "Realtest"
            Else
                T1 = EquipData.ModName.Trim
                T2 = EquipData.ModName.Trim & "Real" ''实时数据表
            End If
            ''检测时情况，相当于T1是历史表，T2为实时表
            Dim Sql As String = "select * from " & T1 & " where 1=0 " ''取得空表，只是为了表头与实时表相同
            Dim Tab As DataTable = Logic.GetDataTable(Sql)

            ''取得实时表，放到历史表中
            Dim Sql2 As String = "select * from " & T2 & " where 1=1 order by 采集时间 desc"
            ' Rows are read newest 采集时间 first, so the history keys below are handed out in that
            ' order.
            Dim TabRt As DataTable = Logic.DataQuery(Sql2)
            Dim Rw As DataRow
            For r = 0 To TabRt.Rows.Count - 1
                Rw = Tab.NewRow
                ' Column 0 gets a new key made of the current time down to milliseconds followed
                ' by the row index. Rows copied within the same millisecond still get different
                ' suffixes, for example 0, 1 and 2.
                Rw(0) = Now.ToString("yyyyMMddHHmmssfff") & r.ToString.Trim
                ' The other columns are copied by position from index 1 onward. The history and
                ' real-time tables must therefore list the same columns in the same order, and the
                ' real-time table's column 0 is not copied.
                For c = 1 To Tab.Columns.Count - 1
                    Rw(c) = TabRt.Rows(r)(c)
                Next
                Tab.Rows.Add(Rw)
                ' Logic.Add is called with the growing table after each row is added, not once
                ' after the loop.
                Logic.Add(Tab) ''将实时表数据赋给历史表
            Next
        Catch ex As Exception
            RecordError("函数SaveHis存储历史数据 报错:" & ex.Message & "时间:" & Now.ToString)
        End Try
    End Function
#End Region

#Region "通讯函数"


    ''' <summary>
    ''' 得到实时表非重复地址
    ''' </summary>
    ''' <param name="Table"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function DisPlayAddr(ByVal Table As DataTable) As String
        ' Builds a comma-separated list of the distinct trimmed 地址 values, in row order. Example:
        ' rows with 1, 2 and 1 give "1,2", and an empty table gives an empty string. Every row
        ' needs a non-null 地址, because Trim is called on each value.
        Dim mystring As String = ""
        Dim DiffItems = From products In Table _
                        Select products.Field(Of String)("地址")
        For Each n In DiffItems
            ' Wrapping both sides in commas makes the check match whole entries only, so 1 is not
            ' treated as already present when only 11 has been added.
            If ("," & mystring).Contains("," & n.Trim & ",") = False Then
                mystring &= n.Trim & ","
            End If
        Next
        ' Removes the trailing comma left by the loop. A list that is still empty is left
        ' unchanged.
        If mystring.Trim <> "" Then mystring = Mid(mystring, 1, mystring.Length - 1)
        Return mystring
    End Function
#End Region

#Region "计算"

    Public Sub DtableGroupByLinq()
        ' Builds a small fixed table, groups its rows by column B and sums column S in each group,
        ' counting DBNull as 0. Example: B=1 covers S values 2, 7, 8 and 9, which total 26. The
        ' two rows with DBNull in B form their own group with S values DBNull and 11, which total
        ' 11. The sums stay in the local result1 and are not returned.
        Dim xx As New DataTable
        xx.Columns.Add("A", GetType(System.Int32))
        xx.Columns.Add("B", GetType(System.Int32))
        xx.Columns.Add("C", GetType(System.Int32))
        xx.Columns.Add("S", GetType(System.Int32))
        xx.Columns.Add("S1", GetType(System.Int32))
        xx.Columns.Add("S2", GetType(System.Int32))
        xx.Rows.Add(1, 2, 1, 1, 1, 1)
        xx.Rows.Add(1, 1, 1, 2, 1, 1)
        xx.Rows.Add(1, 3, 2, 3, 2, DBNull.Value)
        xx.Rows.Add(1, 4, 2, 4, 2, 1)
        xx.Rows.Add(1, 5, 3, 5, DBNull.Value, 1)
        xx.Rows.Add(2, 5, 3, 6, 3, 1)
        xx.Rows.Add(2, 1, 3, 7, 3, 1)
        xx.Rows.Add(2, 1, 4, 8, 4, 1)
        xx.Rows.Add(2, 1, 4, 9, 4, 1)
        ' When Rows.Add gets fewer values than there are columns, the remaining columns are left
        ' empty, so these rows have no S1 or S2 value.
        xx.Rows.Add(2, DBNull.Value, 4, DBNull.Value)
        xx.Rows.Add(2, DBNull.Value, 4, 11)
        Dim aa = From p In xx _
                Group p By Key = p("B") _
                Into g = Group _
                Select key, Suryo1 = g.Sum(Function(x) If(IsDBNull(x("S")), 0, x("S")))
        Dim result1 = aa.ToList

        Dim str As String = ""


    End Sub

#End Region

#Region "辅助函数"

    ''' <summary>
    ''' 记录错误
    ''' </summary>
    ''' <param name="Errstr"></param>
    ''' <remarks></remarks>
    Public Sub RecordError(ByVal Errstr As String)
        ' Appends Errstr as one line to error.txt in the startup folder, but only when that file
        ' already exists; otherwise the message is dropped. The write runs under the txtobj lock,
        ' and any I/O error is swallowed, so logging never throws back into the caller.
        Try
            SyncLock txtobj
                Dim strFilePath As String
                strFilePath = Application.StartupPath + "\error.txt" '文件夹path字符串
                If System.IO.File.Exists(strFilePath) Then
                    Dim m_tmpFileW As StreamWriter
                    m_tmpFileW = System.IO.File.AppendText(strFilePath)
                    '写一行内容
                    m_tmpFileW.WriteLine(Errstr)
                    m_tmpFileW.Flush()
                    m_tmpFileW.Close()
                End If
            End SyncLock
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' A test form's link choice: 串口 uses the port dialog (BtnPort); TCP and UDP show the server
    ''' address and port boxes and their labels (NetCtls).
    ''' </summary>
    Public Sub ShowLinkBoxes(ByVal CommModel As String, ByVal BtnPort As Control, ByVal ParamArray NetCtls() As Control)
        ' Any CommModel other than the exact text 串口, including TCP, UDP or an empty string,
        ' counts as network mode.
        Dim IsNet As Boolean = CommModel <> "串口"
        For Each Ctl As Control In NetCtls
            Ctl.Visible = IsNet
            Ctl.Enabled = IsNet
        Next
        ' The port button only has its visibility switched, while the network controls are both
        ' hidden and disabled.
        BtnPort.Visible = Not IsNet
    End Sub
#End Region

#Region "数据转换"
    ''' <summary>
    ''' 异或LRC校验
    ''' </summary>
    ''' <param name="Brr"></param>
    ''' <param name="StartAddr"></param>
    ''' <param name="EndAddr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LRC(ByVal Brr() As Byte, ByVal StartAddr As Integer, ByVal EndAddr As Integer) As Long
        ' Adds Brr(StartAddr) through Brr(EndAddr), both ends included, and keeps the low eight
        ' bits of the sum. Example: bytes 0x80, 0x90 and 0x05 add up to 277, which becomes 21
        ' (0x15). Both bounds must lie inside Brr.
        Dim i, a, B As Integer
        a = StartAddr
        B = EndAddr
        i = 0
        For n = a To B
            i += Brr(n)
        Next
        i = i And &HFF
        Return i
    End Function

    ''' <summary>
    ''' 数据转换
    ''' </summary>
    ''' <param name="s">由BCD转二进制编码</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ZHuanHuan(ByVal s As String) As String
        ' Maps one uppercase hex digit to its four-bit binary text, for example A gives 1010. Any
        ' other input, including lowercase a to f or a longer string, matches no case and returns
        ' Nothing. The callers here pass output of Hex, which is uppercase.
        Select Case s
            Case "0" : Return "0000"
            Case "1" : Return "0001"
            Case "2" : Return "0010"
            Case "3" : Return "0011"
            Case "4" : Return "0100"
            Case "5" : Return "0101"
            Case "6" : Return "0110"
            Case "7" : Return "0111"
            Case "8" : Return "1000"
            Case "9" : Return "1001"
            Case "A" : Return "1010"
            Case "B" : Return "1011"
            Case "C" : Return "1100"
            Case "D" : Return "1101"
            Case "E" : Return "1110"
            Case "F" : Return "1111"
        End Select
    End Function
    ''' <summary>
    ''' 由BCD编码转回16进制
    ''' </summary>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BCDToHex(ByVal s As String) As String
        ' Reverse of ZHuanHuan: four binary characters become one uppercase hex digit, for example
        ' 1100 gives C. Any other input returns Nothing.
        Select Case s

            Case "0000" : Return "0"
            Case "0001" : Return "1"
            Case "0010" : Return "2"
            Case "0011" : Return "3"
            Case "0100" : Return "4"
            Case "0101" : Return "5"
            Case "0110" : Return "6"
            Case "0111" : Return "7"
            Case "1000" : Return "8"
            Case "1001" : Return "9"
            Case "1010" : Return "A"
            Case "1011" : Return "B"
            Case "1100" : Return "C"
            Case "1101" : Return "D"
            Case "1110" : Return "E"
            Case "1111" : Return "F"
        End Select
    End Function
    ''' <summary>
    ''' 将数据转换成16进制数组
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Qhex(ByVal Data As Double) As String
        ' Splits a non-negative value into six base-256 digits, most significant first, and
        ' returns them as 12 uppercase hex characters. Example: 258 gives 000000000102, the bytes
        ' 00 00 00 00 01 02. Data must be below 256^6 so that each digit fits in a Byte. The array
        ' has room for seven bytes, but only indices 0 to 5 are used.
        Dim a() As Byte
        Dim i As Integer
        ReDim a(6)
        Dim b As Double
        b = 256
        Dim strData As String
        For i = 5 To 0 Step -1
            a(i) = Int(Data / (b ^ i))
            Data = Data - a(i) * (b ^ i)
            ' strData starts as Nothing, and VB string concatenation treats that as an empty
            ' string.
            strData &= Right("00" & Hex(a(i)), 2)
        Next
        Return strData
    End Function

    ''' <summary>
    ''' 补码转换函数,将两个字节转成有符号short数据
    ''' </summary>
    ''' <param name="A0"></param>
    ''' <param name="A1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BM(ByVal A0 As Byte, ByVal A1 As Byte) As Integer
        ' Reads A0:A1 as a big-endian 16-bit two's-complement value: when A0's top bit is set,
        ' 65536 is subtracted. Example: FF FE gives 65534 - 65536 = -2, while 01 00 gives 256.
        If A0 > 127 Then
            Dim MData As Integer
            MData = (A0 * 256 + A1) - 65536
            Return MData
        Else
            Return A0 * 256 + A1
        End If
    End Function

    ''' <summary>
    ''' 将双字节转为浮点
    ''' </summary>
    ''' <param name="A0">高字节数值</param>
    ''' <param name="A1">低字节数值</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BMData(ByVal A0 As Byte, ByVal A1 As Byte) As Double
        ' Gives the same result as BM, but works through text. The four hex digits become 16
        ' binary characters. If the sign bit is set, every bit is inverted, the result is turned
        ' back into hex, and the function returns -(value + 1). Example: FF FE expands to
        ' 1111111111111110 and inverts to 0000000000000001, so i = 0, j = 1 and the result is
        ' -(0*256 + 1 + 1) = -2.
        Dim k As Integer
        Dim HexS As String = Right("0" & Hex(A0), 2) & Right("0" & Hex(A1), 2)
        Dim Binstr, StrTemp, StrTemp2 As String
        Dim i As Byte
        Dim j As Byte
        Dim Q16 As String
        Binstr = "" : StrTemp = "" : StrTemp2 = ""
        For k = 1 To 4
            Binstr = Binstr & ZHuanHuan(Mid(HexS, k, 1))
        Next k
        ''先整理正负
        If Mid(Binstr, 1, 1) <> "0" Then
            ''为负数
            StrTemp = ""
            For k = 1 To 16
                StrTemp2 = ""
                If Mid(Binstr, k, 1) = 1 Then
                    StrTemp2 = "0"
                Else
                    StrTemp2 = "1"
                End If
                StrTemp = StrTemp & StrTemp2
            Next k
            ''StrTemp为原码的反码
            ''现在转回16进制，转回去即为原码的补码
            Dim QM16 As String
            QM16 = ""
            For k = 1 To 16 Step 4
                Q16 = ""
                Q16 = BCDToHex(Mid(StrTemp, k, 4))
                QM16 = QM16 & Q16
            Next k
            ''转回为补码的16进制，但是转回16进制后如果前面第一位为0要补齐4位，否则后面会少了一位
            QM16 = Right("0000" & QM16, 4)
            ' i and j are assigned from &H text, which VB's implicit conversion parses as hex. i
            ' becomes the high byte and j the low byte of the inverted pattern.
            i = "&H" & Mid(QM16, 1, 2)
            j = "&H" & Mid(QM16, 3, 2)
            ''现在已知源码的反码，于是可以求到原码,且为负数，按十六进制数转回10进制，就得到加65536之前的负数：-(i*256+j）
            Return -1 * ((i * 256 + j) + 1) ''仅由补码转回原码，数字仍然可能为两字节
        Else
            Return A0 * 256 + A1

        End If

    End Function

    ''' <summary>
    ''' 4字节合并为补码
    ''' </summary>
    ''' <param name="A0"></param>
    ''' <param name="A1"></param>
    ''' <param name="A2"></param>
    ''' <param name="A3"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BMData4(ByVal A0 As Byte, ByVal A1 As Byte, ByVal A2 As Byte, ByVal A3 As Byte) As Integer
        ' Reads A0 to A3 as a big-endian 32-bit two's-complement value, subtracting 2^32 (the
        ' &H100000000 held in MData) when A0's top bit is set. Example: FF FF FF FE gives
        ' 4294967294 - 4294967296 = -2, and 00 00 01 00 gives 256.
        Dim MData As Long
        MData = "&H100000000"
        If A0 > 127 Then
            Dim MDataM As Integer
            MDataM = A0 * (256 ^ 3) + A1 * (256 ^ 2) + A2 * 256 + A3 - MData
            Return MDataM
        Else
            Return A0 * (256 ^ 3) + A1 * (256 ^ 2) + A2 * 256 + A3
        End If
    End Function
    ''' <summary>
    ''' 4字节浮点转换为十六进制,下达命令转换
    ''' </summary>
    ''' <param name="DATAval"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FBMDATA4(ByVal DATAval As Double) As Double
        ' Returns the 32-bit two's-complement bit pattern of -DATAval as an unsigned number. It
        ' subtracts 1, splits the result into four bytes, inverts bits 2 to 32 as text and forces
        ' bit 1 to 1. Example: DATAval 2 becomes 1 = 00000001, inverting gives FFFFFFFE, and the
        ' result is 4294967294, which is the pattern of -2. DATAval must be at least 1 so that
        ' every byte fits. num is always 1.
        Dim m1, m2, m3, m4 As Byte
        Dim N2, N3 As Double
        Dim A0, A1, A2, A3 As Byte
        Dim num As Double
        Dim i As Integer
        Dim strBinary1, StrHex As String
        Dim strBinary2, strBinary3, strBinary4, strBinary5, strBinary6, strBinary7, strBinary8 As String
        Dim strhex1, strhex2, strhex3, strhex4 As String
        Dim QM As String
        Dim j As Integer
        Dim B1, B2, B3, B4 As Byte
        num = 1
        DATAval = DATAval - 1
        m1 = DATAval \ 256 ^ 3
        N2 = num * DATAval Mod (256 ^ 3)
        m2 = num * N2 \ (256 ^ 2)
        N3 = num * N2 Mod (256 ^ 2)
        m3 = num * N3 \ (256 ^ 1)
        m4 = N3 Mod (256 ^ 1)
        strBinary1 = ""
        StrHex = Right("0" & Hex(m1), 2) & Right("0" & Hex(m2), 2) & Right("0" & Hex(m3), 2) & Right("0" & Hex(m4), 2)


        For i = 1 To 8
            strhex1 = ZHuanHuan(Mid(StrHex, i, 1))
            strBinary1 = strBinary1 & strhex1
        Next i
        strBinary2 = "1"
        For i = 2 To 32 '因为双数最高位恒为1，下面用到最高位，所以将最高位赋值为1
            strBinary3 = ""
            If Mid(strBinary1, i, 1) = 1 Then
                strBinary3 = "0"
            Else
                strBinary3 = "1"
            End If
            strBinary2 = strBinary2 & strBinary3
        Next i
        strBinary4 = ""
        For i = 1 To 32 Step 4
            strBinary5 = ""
            strBinary5 = BCDToHex(Mid(strBinary2, i, 4))
            strBinary4 = strBinary4 & strBinary5
        Next i
        strBinary4 = Right("00000000" & strBinary4, 8)
        B1 = Val("&H" & Mid(strBinary4, 1, 2) & "&")
        B2 = Val("&H" & Mid(strBinary4, 3, 2) & "&")
        B3 = Val("&H" & Mid(strBinary4, 5, 2) & "&")
        B4 = Val("&H" & Mid(strBinary4, 7, 2) & "&")
        FBMDATA4 = num * B1 * (256 ^ 3) + num * B2 * (256 ^ 2) + num * B3 * (256 ^ 1) + num * B4 * (256 ^ 0)
    End Function
#End Region

#Region "校验函数"
    ''' <summary>
    ''' 求CRC码
    ''' </summary>
    ''' <param name="Brr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CRC(ByVal Brr() As Byte) As Long
        ' Reflected CRC-16 as used by Modbus RTU. It starts at FFFF, XORs in each byte, and then
        ' eight times shifts right by one and XORs with A001 whenever the bit shifted out was 1.
        ' Every byte of Brr is included.
        Dim x, i As Integer
        Dim crc1, li As Long
        crc1 = &HFFFF
        x = 0
        For i = x To UBound(Brr)
            crc1 = crc1 Xor Brr(i)
            For j = 1 To 8
                ' For these non-negative values, Int(crc1 / 2) is a right shift by one. x, which
                ' was the loop's start value, is reused to hold the bit shifted out.
                li = Int(crc1 / 2)
                x = crc1 Mod 2
                If x = 1 Then
                    li = li Xor &HA001
                End If
                crc1 = li
            Next
        Next

        Return (crc1 Mod 65536)
    End Function

    ''' <summary>
    ''' 求CRC前部分码
    ''' </summary>
    ''' <param name="Brr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CRC_part(ByVal Brr() As Byte) As Long
        ' Same CRC as CRC, but it stops two bytes before the end, so on a received frame it covers
        ' everything except the trailing checksum. For a two-byte array the loop does not run, and
        ' the result is FFFF.
        Dim x, i As Integer
        Dim crc1, li As Long
        crc1 = &HFFFF
        x = 0
        For i = x To UBound(Brr) - 2
            crc1 = crc1 Xor Brr(i)
            For j = 1 To 8
                li = Int(crc1 / 2)
                x = crc1 Mod 2
                If x = 1 Then
                    li = li Xor &HA001
                End If
                crc1 = li
            Next
        Next

        Return (crc1 Mod 65536)
    End Function
    ''' <summary>
    ''' 校验CRC
    ''' </summary>
    ''' <param name="Arr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JudgeCheck(ByRef Arr() As Byte) As Boolean
        ' Accepts a frame only when it has more than three bytes and its last two bytes equal the
        ' CRC of the rest, low byte first. Example: if the body's CRC is 0x1234, the frame must
        ' end with 34 then 12.
        Dim CheckStr As Boolean = False
        Dim Length As Long
        Length = UBound(Arr) + 1
        If Length > 3 Then
            Dim CRCval As Long
            CRCval = CRC_part(Arr)
            If CInt(Arr(Length - 2)) = (CRCval Mod 256) And Arr(Length - 1) = (Int(CRCval / 256)) Then
                CheckStr = True
            Else
                CheckStr = False
            End If
        Else
            CheckStr = False
        End If
        Return CheckStr
    End Function

#End Region

#Region "加数据报文判断"
    ''' <summary>
    ''' Echoes a byte frame to FrmMsg's text box as two-digit hex values separated by spaces, with a
    ''' TX: or RX: prefix and the time, and puts the same hex text into BWa. Example: bytes 1 and
    ''' 171 show as 01 AB. The box is cleared once its trimmed text reaches 7000 characters, so the
    ''' log is cut back instead of growing without limit. An empty array leaves the box and BWa as
    ''' they are after the reset.
    ''' </summary>
    Public Sub AddArr(ByRef AddData As Byte(), ByVal IsTx As Boolean)

        BWa = ""
        Dim strTmp As String = ""
        If FrmMsg.RichTextBox1.Text.Trim.Length >= 7000 Then FrmMsg.RichTextBox1.Text = ""
        Try
            Dim j As Long
            j = UBound(AddData)
            If j < 0 Then
                Exit Sub '查询得到的数据为空
            End If
            Dim i As Long
            For i = 0 To UBound(AddData)
                strTmp &= (Right("0" & Hex(AddData(i)), 2)) & " "
            Next
            If IsTx Then
                FrmMsg.RichTextBox1.Text &= "TX:" & strTmp & "      " & Now.ToString("HH:mm:ss").Trim & vbNewLine
                BWa = "TX:" & strTmp & ";"
            Else
                FrmMsg.RichTextBox1.Text &= "RX:" & strTmp & "      " & Now.ToString("HH:mm:ss").Trim & vbNewLine
                ''用于判断读到的最后一帧是否是算出来的返回结果,不仅要有开头F5,还要满足crc检验
                BWa &= "RX:" & strTmp & "  "
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' String version of AddArr. It logs the text as given, followed directly by Now in its default
    ''' format, and fills BWa in the same way. Because BWa is cleared on entry, the RX branch's
    ''' &amp;= leaves only the current frame in it. A Nothing string fails on Length, and the Catch
    ''' swallows the error.
    ''' </summary>
    Public Sub AddArr(ByRef AddData As String, ByVal IsTx As Boolean)

        BWa = ""
        Dim strTmp As String = ""
        Try
            Dim j As Long
            If FrmMsg.RichTextBox1.Text.Trim.Length >= 7000 Then FrmMsg.RichTextBox1.Text = ""
            j = AddData.Length
            If j < 0 Then
                Exit Sub '查询得到的数据为空
            End If

            strTmp = AddData
            If IsTx Then
                FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "TX:" & strTmp & Now & vbNewLine
                BWa = "TX:" & strTmp & ";"
            Else
                FrmMsg.RichTextBox1.Text = FrmMsg.RichTextBox1.Text & "RX:" & strTmp & Now & vbNewLine
                BWa &= "RX:" & strTmp & "  " ''用于判断读到的最后一帧是否是算出来的返回结果
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "加校验"
    ''' <summary>
    ''' Has no body, so it always returns Nothing.
    ''' </summary>
    Public Function IniVerfy() As String
    End Function

    ''' <summary>
    ''' Builds a 32-character binary text of VL's low 31 bits, most significant first, with a
    ''' leading 0 in place of bit 31. FG goes to the right of bits 0, 4, 8 and so on, because each
    ''' pass puts the bit and then the separator in front of the text built so far. Example: VL = 5
    ''' with FG empty gives 29 zeros followed by 101.
    ''' </summary>
    Public Function Bin(ByVal VL As Long, Optional ByVal FG As String = "") As String
        Dim BI As Integer = 0
        Do While BI <= 30
            Bin = IIf((VL And 2 ^ BI) > 0, "1", "0") & IIf((BI Mod 4) = 0, FG, "") & Bin
            BI = BI + 1
        Loop
        Bin = "0" & Bin
    End Function
    ''' <summary>
    ''' 添加校验
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddCrc(ByVal cmd() As Byte) As Byte()
        ' Returns a copy of cmd that is two bytes longer, with the CRC of all of cmd appended low
        ' byte first and then high byte, the order JudgeCheck expects. Example: CRC 0x1234 gives
        ' N1 = 0x12 and n2 = 0x34, so the frame ends with 34 12. cmd itself is not changed.
        Dim CRCstr As String
        Dim N1 As Byte
        Dim n2 As Byte
        Dim len As Integer
        Dim crc1 As Long
        len = UBound(cmd)
        Dim CMdAdd(len + 2) As Byte
        Dim i As Integer = 0
        For n = i To UBound(cmd)
            CMdAdd(n) = cmd(n)
        Next
        crc1 = CRC(cmd)
        ' Padding to four hex digits keeps the byte split aligned for small values; for example
        ' 0x0AB1 gives 0AB1, so N1 = 0x0A.
        CRCstr = Right("0000" & Hex(crc1), 4)
        N1 = Val("&H" & CRCstr.Substring(0, 2))
        n2 = Val("&H" & CRCstr.Substring(2, 2))
        CMdAdd(len + 1) = n2
        CMdAdd(len + 2) = N1

        Return CMdAdd
    End Function


    ''' <summary>
    ''' 将后面多出来的状态字节去掉的函数(数组按值传递，原数组不改变，而直接传递数组本身要添加ByRef才是真正的传址)
    ''' </summary>
    ''' <param name="Arr"></param>
    ''' <param name="LL">要去掉的长度</param>
    ''' <param name="IsHongwai">是否需要处理</param>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Function HongWArr(ByRef Arr() As Byte, ByVal LL As Long, ByVal IsHongwai As Boolean) As Byte()
        ' When IsHongwai is set, returns a new array without the first LL bytes of Arr; otherwise
        ' returns Arr unchanged. Example: 10 bytes with LL = 3 give a 7-byte array that starts
        ' with Arr(3). An empty array is returned as it is.
        If IsHongwai = False Then Return Arr
        ' From here on, a statement that fails is skipped and execution continues with the next
        ' one instead of raising an error.
        On Error Resume Next
        If UBound(Arr) = -1 Then
            Return Arr
        End If
        Dim j As Integer
        Dim HW As Byte()
        ReDim HW(UBound(Arr) - LL)
        For j = LL To UBound(Arr)
            HW(j - LL) = Arr(j)
        Next
        Return HW
    End Function

    ''' <summary>
    ''' 红外dds114特殊处理,crc1，crc2为从后数过来的第二个crc码，由同型号查出
    ''' </summary>
    ''' <param name="Arr"></param>
    ''' <param name="CRC1"></param>
    ''' <param name="CRC2"></param>
    ''' <param name="IsHongwai"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HongWArrDDSD114(ByRef Arr() As Byte, ByVal CRC1 As Byte, ByVal CRC2 As Byte, ByVal IsHongwai As Boolean) As Byte()
        ' When IsHongwai is set, finds the first adjacent pair CRC1, CRC2 in Arr and returns only
        ' the bytes after that pair. Example: with the pair at indices 3 and 4 in a 10-byte array,
        ' ss = 3 and the result holds Arr(5) to Arr(9). A pair at the very end gives an empty
        ' array, and if the pair is missing, HW is never assigned and Nothing is returned.
        If IsHongwai = False Then Return Arr
        On Error Resume Next
        If UBound(Arr) = -1 Then
            Return Arr
        End If
        Dim j As Integer
        Dim HW As Byte()
        Dim ss As Integer = -1
        For j = 0 To UBound(Arr) - 1
            If Arr(j) = CRC1 And Arr(j + 1) = CRC2 Then
                ss = j
                Exit For
            End If
        Next
        If ss <> -1 Then
            ReDim HW(UBound(Arr) - ss - 2)
            For j = ss + 2 To UBound(Arr)
                HW(j - ss - 2) = Arr(j)
            Next
        End If
        Return HW
    End Function


    ''' <summary>
    ''' 将高低字节转换成数值（转换为有符号十进制数在加GetByte（2）或GetByte（1）之前）
    ''' </summary>
    ''' <param name="Data1"></param>
    ''' <param name="data0"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HexToNum(ByVal Data1 As Byte, ByVal data0 As Byte) As Double
        ' Reads Data1:data0 as sign and magnitude, not two's complement: the top bit is the sign
        ' and the other 15 bits are the magnitude. Example: 80 05 clears the sign bit to give 0005
        ' and returns -5, while 12 34 returns 4660.
        Dim strHex As String
        Dim strBinary As String
        Dim Num As Double
        strHex = Right("0" & Hex(Data1), 2) & Right("0" & Hex(data0), 2)
        strBinary = ZHuanHuan(Left(strHex, 1))
        If Left(strBinary, 1) = "0" Then
            Num = Data1 * 256 + data0
        ElseIf Left(strBinary, 1) = "1" Then
            strBinary = "0" & Right(strBinary, 3)
            strHex = BCDToHex(strBinary) & Right(strHex, 3)
            Num = CDbl("&H" & strHex)
            Num = -1 * Num
        End If
        Return Num
    End Function
#End Region
    ''' <summary>
    ''' 验证Ip是否有效,
    ''' </summary>
    ''' <param name="ip">直接使用下面用“.”连接的字段的IP地址，或是2个“.”符号连起来的有序数列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsValidIP(ByVal ip As String) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(ip, "[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}") Then
            Dim ipField() As String = ip.Split(New Char() {"."})
            If ipField.Length = 4 OrElse ipField.Length = 6 Then
                If IpPart(ipField(0)) < 256 AndAlso (IpPart(ipField(1)) < 256 _
                And IpPart(ipField(2)) < 256 And IpPart(ipField(3)) < 256) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Turns one address field into a number and returns 256 for text that does not parse, so the
    ''' caller's below-256 check rejects it. Surrounding spaces still parse, but abc gives 256.
    ''' </summary>
    Private Function IpPart(ByVal s As String) As Integer
        Dim v As Integer
        If Integer.TryParse(s, v) Then Return v
        Return 256
    End Function

End Module
