' Converts the bit choices made in one of several option groups into a hex-digit string and writes
' it into the "设置数据" column of the selected row of RealDataTable. A click on BtnSet0 checks the
' groups GrpType6 to GrpType11 in that order. Each visible group's radio buttons or check boxes
' become "0"/"1" digits, grouped into four-digit strings with the highest-numbered bit leftmost,
' and each string is passed to LocalData.BCDtoHEX; the group is then hidden. SelectRowIndex must
' already name the target row when the button is clicked. A separate stop handler disables Timer1
' and Timer2 and re-enables the read and set buttons.
Partial Public Class FrmGather
    Inherits System.Windows.Forms.Form
    Implements ISerialObserver

    '选择的行

    '修改0类的数据
    Private Sub BtnSet0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet0.Click
        ' DataValue carries the result of whichever group was read. Each visible group overwrites
        ' it, so if more than one group is visible, the last one tested (the highest type number)
        ' decides what is written to the row.
        Dim DataValue As String
        ' Data0 to Data7 hold single "0"/"1" digits for types 6 and 7. They are reset to "" at the
        ' start of each group, so a bit pair with neither radio checked leaves an empty digit and
        ' a shorter string reaches BCDtoHEX.
        Dim Data0, Data1, Data2, Data3, Data4, Data5, Data6, Data7 As String
        Try
            '设置第6类数据
            If Me.GrpType6.Visible = True Then
                Data3 = ""
                Data2 = ""
                Data1 = ""
                Data0 = ""

                DataValue = ""

                ' Each bit is a pair of radios. Data3 takes bit 0 so that, after the concatenation
                ' Data0 & Data1 & Data2 & Data3, bit 3 is leftmost and bit 0 rightmost. The "_0"
                ' test runs after the "_1" test, so it wins if both report checked.
                If Me.RadBit0_1_YG.Checked Then
                    Data3 = "1"
                End If
                If Me.RadBit0_0_YG.Checked Then
                    Data3 = "0"
                End If
                If Me.RadBit1_1_YG.Checked Then
                    Data2 = "1"
                End If
                If Me.RadBit1_0_YG.Checked Then
                    Data2 = "0"
                End If
                If Me.RadBit2_1_YG.Checked Then
                    Data1 = "1"
                End If
                If Me.RadBit2_0_YG.Checked Then
                    Data1 = "0"
                End If
                If Me.RadBit3_1_YG.Checked Then
                    Data0 = "1"
                End If
                If Me.RadBit3_0_YG.Checked Then
                    Data0 = "0"
                End If

                ' Type 6 offers only bits 0 to 3. The literal "0" sits where types 7 to 11 put
                ' their converted upper nibble. Example: bits 0..3 = 1,1,0,0 give the string
                ' "0011" to BCDtoHEX.
                DataValue = "0" & LocalData.BCDtoHEX(Data0 & Data1 & Data2 & Data3)
                ' Hiding the group after reading it means a later click skips it unless it is
                ' shown again.
                Me.GrpType6.Visible = False
            End If


            '设置第7类数据
            If Me.GrpType7.Visible = True Then
                Data3 = ""
                Data2 = ""
                Data1 = ""
                Data0 = ""

                Data4 = ""
                Data5 = ""
                Data6 = ""
                Data7 = ""

                DataValue = ""

                If Me.RadBit0_1_WG.Checked Then
                    Data3 = "1"
                End If
                If Me.RadBit0_0_WG.Checked Then
                    Data3 = "0"
                End If
                If Me.RadBit1_1_WG.Checked Then
                    Data2 = "1"
                End If
                If Me.RadBit1_0_WG.Checked Then
                    Data2 = "0"
                End If
                If Me.RadBit2_1_WG.Checked Then
                    Data1 = "1"
                End If
                If Me.RadBit2_0_WG.Checked Then
                    Data1 = "0"
                End If
                If Me.RadBit3_1_WG.Checked Then
                    Data0 = "1"
                End If
                If Me.RadBit3_0_WG.Checked Then
                    Data0 = "0"
                End If
                ' Low nibble first: bit0=1, bit1=0, bit2=1, bit3=0 give the string "0101".
                DataValue = LocalData.BCDtoHEX(Data0 & Data1 & Data2 & Data3)
                '第二个字节
                If Me.RadBit4_1_WG.Checked Then
                    Data4 = "1"
                End If
                If Me.RadBit4_0_WG.Checked Then
                    Data4 = "0"
                End If
                If Me.RadBit5_1_WG.Checked Then
                    Data5 = "1"
                End If
                If Me.RadBit5_0_WG.Checked Then
                    Data5 = "0"
                End If
                If Me.RadBit6_1_WG.Checked Then
                    Data6 = "1"
                End If
                If Me.RadBit6_0_WG.Checked Then
                    Data6 = "0"
                End If
                If Me.RadBit7_1_WG.Checked Then
                    Data7 = "1"
                End If
                If Me.RadBit7_0_WG.Checked Then
                    Data7 = "0"
                End If
                ' The upper nibble is converted separately and placed in front, so the result
                ' reads high nibble then low nibble. With bit4=1 and bits 5 to 7 at 0, DataValue
                ' becomes BCDtoHEX("0001") & BCDtoHEX("0101").
                DataValue = LocalData.BCDtoHEX(Data7 & Data6 & Data5 & Data4) & DataValue

                Me.GrpType7.Visible = False
            End If

            '设置第8类数据
            If Me.GrpType8.Visible = True Then
                Dim Data0_0, Data1_0, Data2_0, Data3_0, Data4_0, Data5_0, Data6_0, Data7_0 As String
                Data0_0 = "0" 'B0 B1
                Data1_0 = ""
                Data2_0 = ""
                Data3_0 = ""
                Data4_0 = ""
                Data5_0 = ""
                Data6_0 = ""
                Data7_0 = "0" 'B6 B7

                '第一个字节
                If Me.RadBit1_BTL.Checked = True Then
                    Data1_0 = "1"
                Else
                    If Me.RadBit1_BTL.Checked = False Then
                        Data1_0 = "0"
                    End If
                End If

                If Me.RadBit2_BTL.Checked = True Then
                    Data2_0 = "1"
                Else
                    If Me.RadBit2_BTL.Checked = False Then
                        Data2_0 = "0"
                    End If
                End If

                If Me.RadBit3_BTL.Checked = True Then
                    Data3_0 = "1"
                Else
                    If Me.RadBit3_BTL.Checked = False Then
                        Data3_0 = "0"
                    End If
                End If
                ' With bits 1, 2 and 3 checked and bit 0 fixed at "0", the low-nibble string is
                ' "1110".
                DataValue = LocalData.BCDtoHEX(Data3_0 & Data2_0 & Data1_0 & Data0_0)
                '第二个字节
                If Me.RadBit4_BTL.Checked = True Then
                    Data4_0 = "1"
                Else
                    If Me.RadBit4_BTL.Checked = False Then
                        Data4_0 = "0"
                    End If
                End If

                If Me.RadBit5_BTL.Checked = True Then
                    Data5_0 = "1"
                Else
                    If Me.RadBit5_BTL.Checked = False Then
                        Data5_0 = "0"
                    End If
                End If

                If Me.RadBit6_BTL.Checked = True Then
                    Data6_0 = "1"
                Else
                    If Me.RadBit6_BTL.Checked = False Then
                        Data6_0 = "0"
                    End If
                End If

                ' Only bits 4 to 6 come from the form. For example, bits 4 and 6 checked give
                ' "0101" in front of the low nibble.
                DataValue = LocalData.BCDtoHEX(Data7_0 & Data6_0 & Data5_0 & Data4_0) & DataValue

                Me.GrpType8.Visible = False
            End If

            '设置第9类 正转状态
            If Me.GrpType9.Visible = True Then
                Dim Data0_ZR, Data1_ZR, Data2_ZR, Data3_ZR, Data4_ZR, Data5_ZR, Data6_ZR, Data7_ZR As String
                Data0_ZR = ""
                Data1_ZR = ""
                Data2_ZR = ""
                Data3_ZR = ""
                Data4_ZR = ""
                Data5_ZR = ""
                Data6_ZR = ""
                Data7_ZR = "0" '第二个字节第八个未使用

                '第一个字节
                If Me.Chk0_ZR.Checked = True Then
                    Data0_ZR = "1"
                Else
                    If Me.Chk0_ZR.Checked = False Then
                        Data0_ZR = "0"
                    End If
                End If

                If Me.Chk1_ZR.Checked = True Then
                    Data1_ZR = "1"
                Else
                    If Me.Chk1_ZR.Checked = False Then
                        Data1_ZR = "0"
                    End If
                End If

                If Me.Chk2_ZR.Checked = True Then
                    Data2_ZR = "1"
                Else
                    If Me.Chk2_ZR.Checked = False Then
                        Data2_ZR = "0"
                    End If
                End If

                If Me.Chk3_ZR.Checked = True Then
                    Data3_ZR = "1"
                Else
                    If Me.Chk3_ZR.Checked = False Then
                        Data3_ZR = "0"
                    End If
                End If
                ' Example: only Chk0_ZR checked gives "0001" for the low nibble.
                DataValue = LocalData.BCDtoHEX(Data3_ZR & Data2_ZR & Data1_ZR & Data0_ZR)
                '第二个字节
                If Me.Chk4_ZR.Checked = True Then
                    Data4_ZR = "1"
                Else
                    If Me.Chk4_ZR.Checked = False Then
                        Data4_ZR = "0"
                    End If
                End If

                If Me.Chk5_ZR.Checked = True Then
                    Data5_ZR = "1"
                Else
                    If Me.Chk5_ZR.Checked = False Then
                        Data5_ZR = "0"
                    End If
                End If

                If Me.Chk6_ZR.Checked = True Then
                    Data6_ZR = "1"
                Else
                    If Me.Chk6_ZR.Checked = False Then
                        Data6_ZR = "0"
                    End If
                End If
                ' Because Data7_ZR never changes, the upper-nibble string always starts with "0",
                ' e.g. Chk4_ZR and Chk6_ZR checked give "0101".
                DataValue = LocalData.BCDtoHEX(Data7_ZR & Data6_ZR & Data5_ZR & Data4_ZR) & DataValue

                Me.GrpType9.Visible = False
            End If

            '设置第10类 反转状态
            If Me.GrpType10.Visible = True Then
                Dim Data0_FH, Data1_FH, Data2_FH, Data3_FH, Data4_FH, Data5_FH As String
                Data0_FH = ""
                Data1_FH = ""
                Data2_FH = ""
                Data3_FH = ""
                Data4_FH = ""
                Data5_FH = ""
                ' Type 10 has only six check boxes, so bits 6 and 7 are both fixed at "0". Its
                ' upper-nibble string can only be "0000" through "0011".
                Dim Data6_FH As String = "0"
                Dim Data7_FH As String = "0" '第二个字节第八个未使用

                '第一个字节
                If Me.Chk0_FH.Checked = True Then
                    Data0_FH = "1"
                Else
                    If Me.Chk0_FH.Checked = False Then
                        Data0_FH = "0"
                    End If
                End If

                If Me.Chk1_FH.Checked = True Then
                    Data1_FH = "1"
                Else
                    If Me.Chk1_FH.Checked = False Then
                        Data1_FH = "0"
                    End If
                End If

                If Me.Chk2_FH.Checked = True Then
                    Data2_FH = "1"
                Else
                    If Me.Chk2_FH.Checked = False Then
                        Data2_FH = "0"
                    End If
                End If

                If Me.Chk3_FH.Checked = True Then
                    Data3_FH = "1"
                Else
                    If Me.Chk3_FH.Checked = False Then
                        Data3_FH = "0"
                    End If
                End If
                DataValue = LocalData.BCDtoHEX(Data3_FH & Data2_FH & Data1_FH & Data0_FH)
                '第二个字节
                If Me.Chk4_FH.Checked = True Then
                    Data4_FH = "1"
                Else
                    If Me.Chk4_FH.Checked = False Then
                        Data4_FH = "0"
                    End If
                End If

                If Me.Chk5_FH.Checked = True Then
                    Data5_FH = "1"
                Else
                    If Me.Chk5_FH.Checked = False Then
                        Data5_FH = "0"
                    End If
                End If

                ' Example: Chk4_FH and Chk5_FH both checked give "0011" as the upper nibble.
                DataValue = LocalData.BCDtoHEX(Data7_FH & Data6_FH & Data5_FH & Data4_FH) & DataValue

                Me.GrpType10.Visible = False
            End If

            '设置第11类 当前电机转向
            If Me.GrpType11.Visible = True Then
                Dim Data0_DJ, Data1_DJ, Data2_DJ, Data3_DJ, Data4_DJ, Data5_DJ, Data6_DJ, Data7_DJ As String
                Data0_DJ = ""
                Data1_DJ = ""
                Data2_DJ = ""
                Data3_DJ = ""
                Data4_DJ = ""
                Data5_DJ = ""
                Data6_DJ = ""
                Data7_DJ = "0" '第二个字节第八个未使用

                '第一个字节
                If Me.Chk0_DJ.Checked = True Then
                    Data0_DJ = "1"
                Else
                    If Me.Chk0_DJ.Checked = False Then
                        Data0_DJ = "0"
                    End If
                End If

                If Me.Chk1_DJ.Checked = True Then
                    Data1_DJ = "1"
                Else
                    If Me.Chk1_DJ.Checked = False Then
                        Data1_DJ = "0"
                    End If
                End If

                If Me.Chk2_DJ.Checked = True Then
                    Data2_DJ = "1"
                Else
                    If Me.Chk2_DJ.Checked = False Then
                        Data2_DJ = "0"
                    End If
                End If

                If Me.Chk3_DJ.Checked = True Then
                    Data3_DJ = "1"
                Else
                    If Me.Chk3_DJ.Checked = False Then
                        Data3_DJ = "0"
                    End If
                End If
                ' Same layout as type 9: with Chk1_DJ and Chk3_DJ checked the low nibble is
                ' "1010".
                DataValue = LocalData.BCDtoHEX(Data3_DJ & Data2_DJ & Data1_DJ & Data0_DJ)
                '第二个字节
                If Me.Chk4_DJ.Checked = True Then
                    Data4_DJ = "1"
                Else
                    If Me.Chk4_DJ.Checked = False Then
                        Data4_DJ = "0"
                    End If
                End If

                If Me.Chk5_DJ.Checked = True Then
                    Data5_DJ = "1"
                Else
                    If Me.Chk5_DJ.Checked = False Then
                        Data5_DJ = "0"
                    End If
                End If

                If Me.Chk6_DJ.Checked = True Then
                    Data6_DJ = "1"
                Else
                    If Me.Chk6_DJ.Checked = False Then
                        Data6_DJ = "0"
                    End If
                End If
                DataValue = LocalData.BCDtoHEX(Data7_DJ & Data6_DJ & Data5_DJ & Data4_DJ) & DataValue

                Me.GrpType11.Visible = False
            End If
            ' SelectRowIndex must point at an existing row. An out-of-range index raises an
            ' exception that the Catch below reports. By then the visible group has already been
            ' hidden, and GrpDataIn0 stays shown.
            RealDataTable.Rows(SelectRowIndex)("设置数据") = DataValue
            ' GrpDataIn0 is hidden only after the row has been written, so a failed write leaves
            ' the entry panel open.
            Me.GrpDataIn0.Visible = False
        Catch ex As Exception
            ' Any exception, from BCDtoHEX or from the row write, is shown in a message box and
            ' not rethrown. The built DataValue is then discarded and the table is unchanged.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub

    '停止设置参数
    Private Sub CmdStopData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStopData.Click
        ' The timers stop and the two buttons are restored. The table and any open group are left
        ' as they are.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Me.BtnReadData.Enabled = True
        Me.BtnSetData.Enabled = True
    End Sub

End Class
