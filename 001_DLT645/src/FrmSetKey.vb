''' <summary>
''' Changes the password of one of ten levels (0–9) on a device picked from the ModInfo table, by
''' sending a frame over the shared SerialPortHandle and checking the device's reply. Load fills the
''' address list through InitAddr, and fills the old and new level pickers of the ten rows with the
''' digits 0–9. Each BtnSetN handler checks its row's four inputs, packs level and key into two
''' 8-character strings and calls SetKeyWord with its level number. SetKeyWord has ModDriver build
''' the frame, writes it, waits, and judges success by the reply's length and by the new key bytes
''' echoed back. TXAddr follows the selected address for the RealData records written by
''' UpdateBaseErr, and closing the form releases the port.
''' </summary>
Public Class FrmSetKey
    ''' <summary>
    ''' Used only by InitAddr to read the module list; UpdateBaseErr declares its own local
    ''' WorkLogic instances, which hide this field.
    ''' </summary>
    Private Logic As New WorkLogic
    ''' <summary>
    ''' Builds the password frame and parses the reply; Load sets its FENum from
    ''' LocalData.OrderFENum, the same count SetKeyWord adds to 16 to predict the reply length.
    ''' </summary>
    Private ModDriver As New WatchDriver
    ''' <summary>
    ''' Text of the selected device address, used as the 表号 key in UpdateBaseErr; set in InitAddr
    ''' and refreshed whenever the combo's selection changes to a non-blank entry.
    ''' </summary>
    Private TXAddr As String
    Private Sub FrmSetKey_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' SetKeyWord opens the shared port on demand and never closes it, so it is released here
        ' when the form closes.
        If SerialPortHandle.IsOpen() Then SerialPortHandle.Close()
    End Sub

    Private Sub FrmPrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitAddr()

        ' Only the new-level lists are cleared before the loop below fills both old and new lists.
        CmbNewPower0.Items.Clear()
        CmbNewPower1.Items.Clear()
        CmbNewPower2.Items.Clear()
        CmbNewPower3.Items.Clear()
        CmbNewPower4.Items.Clear()
        CmbNewPower5.Items.Clear()
        CmbNewPower6.Items.Clear()
        CmbNewPower7.Items.Clear()
        CmbNewPower8.Items.Clear()
        CmbNewPower9.Items.Clear()

        Dim index As Integer = 0

        ' Each of the twenty pickers gets the digits 0 through 9, so a picked level is always a
        ' single digit that the handlers pad to two characters.
        For index = 0 To 9
            CmbOldPower0.Items.Add(index)
            CmbOldPower1.Items.Add(index)
            CmbOldPower2.Items.Add(index)
            CmbOldPower3.Items.Add(index)

            CmbOldPower4.Items.Add(index)
            CmbOldPower5.Items.Add(index)
            CmbOldPower6.Items.Add(index)
            CmbOldPower7.Items.Add(index)
            CmbOldPower8.Items.Add(index)
            CmbOldPower9.Items.Add(index)

            CmbNewPower0.Items.Add(index)
            CmbNewPower1.Items.Add(index)
            CmbNewPower2.Items.Add(index)
            CmbNewPower3.Items.Add(index)

            CmbNewPower4.Items.Add(index)
            CmbNewPower5.Items.Add(index)
            CmbNewPower6.Items.Add(index)
            CmbNewPower7.Items.Add(index)
            CmbNewPower8.Items.Add(index)
            CmbNewPower9.Items.Add(index)
        Next

        ' Only the new-level pickers get a default of 0; an old level is left blank until the user
        ' picks one, and the BtnSetN checks reject a blank old level.
        CmbNewPower0.SelectedIndex = 0
        CmbNewPower1.SelectedIndex = 0
        CmbNewPower2.SelectedIndex = 0
        CmbNewPower3.SelectedIndex = 0

        CmbNewPower4.SelectedIndex = 0
        CmbNewPower5.SelectedIndex = 0
        CmbNewPower6.SelectedIndex = 0
        CmbNewPower7.SelectedIndex = 0

        CmbNewPower8.SelectedIndex = 0
        CmbNewPower9.SelectedIndex = 0

        ' Must be set before any SetKeyWord call, because ModDriver builds frames with this count
        ' and SetKeyWord expects the reply to be exactly this many bytes plus 16.
        ModDriver.FENum = LocalData.OrderFENum

    End Sub
    ''' <summary>
    ''' Binds CmbAddr to every row of ModInfo, showing 模块地址 and carrying ID as the value, and sets
    ''' an initial TXAddr.
    ''' </summary>
    Private Sub InitAddr()
        Dim SQLstr As String = "select * from ModInfo"
        Dim TempDT = Logic.DataQuery(SQLstr)

        CmbAddr.DisplayMember = "模块地址"
        CmbAddr.ValueMember = "ID"
        ' With an empty ModInfo table TXAddr gets a fixed ten-character address; otherwise it
        ' takes the combo's text as it stands here, before the data source below is bound.
        If TempDT.Rows.Count = 0 Then
            TXAddr = "AAAAAAAAAA"
        Else
            TXAddr = CmbAddr.Text.Trim

        End If
        CmbAddr.DataSource = TempDT

    End Sub

    Private Sub CmbAddr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbAddr.SelectedIndexChanged
        ' Blank text is ignored, so TXAddr keeps its previous value.
        If CmbAddr.Text.Trim <> "" Then TXAddr = CmbAddr.Text.Trim
    End Sub

    ''' <summary>
    ''' Sends the set-password command for level JB (0–9) and returns True only when the port
    ''' opened, the reply had the expected length, parsed as a success, and carried the new key
    ''' bytes in the order checked below. Key_Old and Key_New are the 8-character level-plus-key
    ''' strings built by the BtnSetN handlers.
    ''' </summary>
    Private Function SetKeyWord(ByVal JB As Integer, ByVal Key_Old As String, ByVal Key_New As String) As Boolean
        Dim NewKey(3) As Byte
        Dim CmdStr As String
        Dim DLU() As Byte
        Dim DLUT As DataOut
        Dim Dus() As Byte

        ' Left-pads to 8 characters and keeps the last 8, e.g. "1234" becomes "00001234", so the
        ' loop below always has four hex pairs.
        Key_New = Microsoft.VisualBasic.Right("00000000" & Key_New.Trim, 8)

        For index As Integer = 0 To 3
            ' Each pair is read as hex, e.g. "05123456" gives NewKey = 05, 12, 34, 56; a pair that
            ' is not valid hex makes Val return only the part it could read.
            NewKey(index) = Val("&h" & Mid(Key_New, index * 2 + 1, 2))

        Next

        ' The last byte is the level plus one in two hex digits: JB 0 gives "04000C01", JB 9 gives
        ' "04000C0A".
        CmdStr = "04000C" & Microsoft.VisualBasic.Right("00" & Hex(JB + 1), 2)

        ' The frame is addressed with the combo's current text rather than TXAddr.
        DLU = ModDriver.SetPassWord(CmbAddr.Text, CmdStr, Key_Old, Key_New)

        Try
            ' If the port cannot be opened, the function returns False before anything is written.
            If Not SerialPortHandle.IsOpen Then SerialPortHandle.Open()
        Catch ex As Exception
            SetKeyWord = False
            Exit Function
        End Try
        ' Stale bytes are dropped first, so BytesToRead after the wait counts only the reply to
        ' this frame.
        SerialPortHandle.DiscardInBuffer()
        SerialPortHandle.DiscardOutBuffer()
        SerialPortHandle.Write(DLU, 0, DLU.Length)

        ' The reply is not awaited by event; the UI thread blocks for a fixed 1.5 s and then takes
        ' whatever has arrived.
        Threading.Thread.Sleep(1500)
        Dim k As Integer = SerialPortHandle.BytesToRead

        If k > 0 Then
            ' Only an exact byte count is accepted. With OrderFENum = 4 the reply must be 20
            ' bytes; a shorter, partial or longer reply returns False.
            If k = LocalData.OrderFENum + 16 Then
                ReDim Dus(SerialPortHandle.BytesToRead - 1)
                SerialPortHandle.Read(Dus, 0, k)
                '解析
                DLUT = ModDriver.DataDeal0(Dus)

                If DLUT.IsSuccess Then
                    ' When the parsed data is not 4 bytes long, no branch assigns a result, so the
                    ' function returns the Boolean default, False.
                    If DLUT.Data.Length = 4 Then
                        ' The echo is compared with the first byte in place and the other three
                        ' reversed: for NewKey 05 12 34 56 the device must return 05 56 34 12.
                        If DLUT.Data(0) = NewKey(0) And DLUT.Data(1) = NewKey(3) And DLUT.Data(2) = NewKey(2) And DLUT.Data(3) = NewKey(1) Then
                            '会写成功
                            SetKeyWord = True
                        Else
                            SetKeyWord = False

                        End If
                    Else


                    End If
                Else
                    SetKeyWord = False
                    Exit Function
                End If
            Else
                SetKeyWord = False
            End If

        Else
            SetKeyWord = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Handles row 0. For old level "3" and old key "1234" it builds "03" &amp; "001234" =
    ''' "03001234"; a key longer than six characters keeps only its last six.
    ''' </summary>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet0.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        ' Lets the cleared label repaint before SetKeyWord blocks the UI thread for its 1.5 s
        ' wait.
        Application.DoEvents()

        If CmbOldPower0.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey0.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey0.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower0.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower0.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey0.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower0.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey0.Text.Trim, 6)

        result = SetKeyWord(0, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级0设置成功"
        Else
            LblInf.Text = "等级0设置失败"

        End If

    End Sub

    ''' <summary>
    ''' Records Tempstr as the 操作结果 of two RealData entries for TXAddr, 密钥 and 新密钥版本号, and clears
    ''' their 参数值. For each entry it edits the first matching row if one exists, or else inserts a
    ''' new row.
    ''' </summary>
    Private Sub UpdateBaseErr(ByVal Tempstr As String)
        Dim DB As DataTable
        Dim SQLStr As String
        Dim RowN As DataRow
        Dim Logic As New WorkLogic
        ' Single quotes in the address are doubled, so an address containing ' still yields a
        ' valid string literal.
        SQLStr = "select * from RealData where 表号='" & TXAddr.Trim.Replace("'", "''") & "' and 参数名='密钥'"
        DB = Logic.GetDataTable(SQLStr)
        If DB.Rows.Count > 0 Then
            DB.Rows(0).Item("参数值") = DBNull.Value
            DB.Rows(0).Item("操作结果") = Tempstr
            Logic.Edit(DB)
        Else
            RowN = DB.NewRow
            ' RealID is the current time to the millisecond, e.g. 20240101120000123 for
            ' 12:00:00.123, so two inserts within the same millisecond would get the same RealID.
            RowN.Item("RealID") = Now.ToString("yyyyMMddHHmmssfff")
            RowN.Item("表号") = TXAddr.Trim
            RowN.Item("参数名") = "密钥"
            RowN.Item("参数值") = DBNull.Value
            RowN.Item("操作结果") = Tempstr
            DB.Rows.Add(RowN)
            Logic.Add(DB)
        End If

        ' A fresh WorkLogic is used for the second entry, so the second query and save go through
        ' a new instance rather than the one that saved the first entry.
        Logic = New WorkLogic
        SQLStr = "select * from RealData where 表号='" & TXAddr.Trim.Replace("'", "''") & "' and 参数名='新密钥版本号'"
        DB = Logic.GetDataTable(SQLStr)
        If DB.Rows.Count > 0 Then
            DB.Rows(0).Item("参数值") = DBNull.Value
            DB.Rows(0).Item("操作结果") = Tempstr
            Logic.Edit(DB)
        Else
            RowN = DB.NewRow
            RowN.Item("RealID") = Now.ToString("yyyyMMddHHmmssfff")
            RowN.Item("表号") = TXAddr.Trim
            RowN.Item("参数名") = "新密钥版本号"
            RowN.Item("参数值") = DBNull.Value
            RowN.Item("操作结果") = Tempstr
            DB.Rows.Add(RowN)
            Logic.Add(DB)
        End If

    End Sub

    ''' <summary>
    ''' Closing the form raises FormClosing, which also closes the serial port.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 1 controls and level 1 (command ending "02").
    ''' </summary>
    Private Sub BtnSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet1.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower1.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey1.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey1.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower1.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower1.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey1.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower1.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey1.Text.Trim, 6)


        result = SetKeyWord(1, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级1设置成功"
        Else
            LblInf.Text = "等级1设置失败"

        End If


    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 2 controls and level 2 (command ending "03").
    ''' </summary>
    Private Sub BtnSet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet2.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower2.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey2.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey2.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower2.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower2.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey2.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower2.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey2.Text.Trim, 6)


        result = SetKeyWord(2, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级2设置成功"
        Else
            LblInf.Text = "等级2设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 3 controls and level 3 (command ending "04").
    ''' </summary>
    Private Sub BtnSet3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet3.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower3.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey3.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey3.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower3.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower3.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey3.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower3.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey3.Text.Trim, 6)


        result = SetKeyWord(3, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级3设置成功"
        Else
            LblInf.Text = "等级3设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 4 controls and level 4 (command ending "05").
    ''' </summary>
    Private Sub BtnSet4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet4.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower4.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey4.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey4.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower4.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower4.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey4.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower4.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey4.Text.Trim, 6)


        result = SetKeyWord(4, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级4设置成功"
        Else
            LblInf.Text = "等级4设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 5 controls and level 5 (command ending "06").
    ''' </summary>
    Private Sub BtnSet5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet5.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower5.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey5.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey5.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower5.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower5.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey5.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower5.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey5.Text.Trim, 6)


        result = SetKeyWord(5, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级5设置成功"
        Else
            LblInf.Text = "等级5设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 6 controls and level 6 (command ending "07").
    ''' </summary>
    Private Sub BtnSet6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet6.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower6.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey6.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey6.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower6.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower6.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey6.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower6.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey6.Text.Trim, 6)


        result = SetKeyWord(6, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级6设置成功"
        Else
            LblInf.Text = "等级6设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 7 controls and level 7 (command ending "08").
    ''' </summary>
    Private Sub BtnSet7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet7.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower7.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey7.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey7.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower7.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower7.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey7.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower7.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey7.Text.Trim, 6)


        result = SetKeyWord(7, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级7设置成功"
        Else
            LblInf.Text = "等级7设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 8 controls and level 8 (command ending "09").
    ''' </summary>
    Private Sub BtnSet8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet8.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower8.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey8.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey8.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower8.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower8.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey8.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower8.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey8.Text.Trim, 6)


        result = SetKeyWord(8, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级8设置成功"
        Else
            LblInf.Text = "等级8设置失败"

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnSet_Click, using the row 9 controls and level 9, whose command ends in hex
    ''' "0A" because Hex(10) is "A".
    ''' </summary>
    Private Sub BtnSet9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet9.Click
        Dim result As Boolean
        Dim Tempstr = ""
        Dim Pnew = ""
        LblInf.Text = ""
        Application.DoEvents()

        If CmbOldPower9.Text.Trim = "" Then MsgBox("请输入原权限", vbOKOnly, "系统信息") : Exit Sub
        If TxtOldKey9.Text.Trim = "" Then MsgBox("请输入原密码", vbOKOnly, "系统信息") : Exit Sub
        If TxtNewKey9.Text.Trim = "" Then MsgBox("请输入新密钥", vbOKOnly, "系统信息") : Exit Sub
        If CmbNewPower9.Text.Trim = "" Then MsgBox("请输入新权限", vbOKOnly, "系统信息") : Exit Sub

        Tempstr = Microsoft.VisualBasic.Right("00" & CmbOldPower9.Text.Trim, 2)
        Tempstr &= Microsoft.VisualBasic.Right("000000" & TxtOldKey9.Text.Trim, 6)

        Pnew = Microsoft.VisualBasic.Right("00" & CmbNewPower9.Text.Trim, 2)
        Pnew &= Microsoft.VisualBasic.Right("000000" & TxtNewKey9.Text.Trim, 6)


        result = SetKeyWord(9, Tempstr, Pnew)

        If result Then
            LblInf.Text = "等级9设置成功"
        Else
            LblInf.Text = "等级9设置失败"

        End If
    End Sub

End Class
