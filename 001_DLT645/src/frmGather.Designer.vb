<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGather
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbAddr As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnInput As System.Windows.Forms.Button
    Friend WithEvents BtnOutPut As System.Windows.Forms.Button
    Friend WithEvents BtnReadData As System.Windows.Forms.Button
    Friend WithEvents BtnOdata As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblInf As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ChkGB As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GrpDataIn As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetQX1 As System.Windows.Forms.Button
    Friend WithEvents CmdSet As System.Windows.Forms.Button
    Friend WithEvents GrpType1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDataIn1 As System.Windows.Forms.TextBox
    Friend WithEvents GrpType2 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabDataInfo2 As System.Windows.Forms.Label
    Friend WithEvents LabDataInfo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GrpType3 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GrpType4 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GrpType5 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDataIn2 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnSetData As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BtnDelAll As System.Windows.Forms.Button
    Friend WithEvents GrpType6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBit3_1_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit3_0_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit2_1_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit2_0_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit1_1_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit1_0_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit0_1_YG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit0_0_YG As System.Windows.Forms.RadioButton
    Friend WithEvents GrpDataIn0 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnQXSet0 As System.Windows.Forms.Button
    Friend WithEvents BtnSet0 As System.Windows.Forms.Button
    Friend WithEvents GrpType7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBit1_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit1_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBit0_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit0_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RadBit7_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit7_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents RadBit6_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit6_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RadBit5_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit5_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RadBit4_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit4_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RadBit3_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit3_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RadBit2_1_WG As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit2_0_WG As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GrpType8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RadBit6_BTL As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit5_BTL As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit4_BTL As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit3_BTL As System.Windows.Forms.RadioButton
    Friend WithEvents RadBit2_BTL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBit1_BTL As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GrpType9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Chk6_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents Chk5_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents Chk4_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents Chk3_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents Chk2_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents Chk1_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents Chk0_ZR As System.Windows.Forms.CheckBox
    Friend WithEvents GrpType10 As System.Windows.Forms.GroupBox
    Friend WithEvents Chk0_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk7_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk6_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk5_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk4_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk3_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk2_FH As System.Windows.Forms.CheckBox
    Friend WithEvents Chk1_FH As System.Windows.Forms.CheckBox
    Friend WithEvents GrpType11 As System.Windows.Forms.GroupBox
    Friend WithEvents Chk7_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk6_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk5_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk4_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk3_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk2_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk1_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk0_DJ As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmdStopData As System.Windows.Forms.Button

End Class
