' The main product browser of the testing tool. On load it opens the shared connection
' LocalData.con, sets the account menus from the login state, fills TVDCYB for category "A", and
' compares the version in UpdateList.xml with the one LocalData.service reports, offering to
' launch AutoUpdater.exe. Selecting a tree node puts its Tag into LocalData.EquipData.ModID and
' refreshes the picture, description and links. Button1 then copies that product's row into
' LocalData.EquipData and opens the test form chosen by its short name. Closing this form closes
' the connection and ends the whole program.
Imports System.Xml

Public Class FrmDetails

    ''' <summary>
    ''' Shared query helper. InitTree and InitTree2 replace it with a fresh WorkLogic before each
    ''' query, while InitEquip and TVDCYB_AfterSelect reuse whichever instance the last tree build
    ''' left here.
    ''' </summary>
    Dim Logic As New WorkLogic
    Dim updaterXmlFiles As XmlFiles = Nothing '更新列表XML文件
    ''' <summary>
    ''' Target of the LblDetails link; TVDCYB_AfterSelect overwrites it whenever the selected
    ''' product row has a 外网网址 value.
    ''' </summary>
    Dim PelbevanUrl As String = "http://www.vendor.example"
    ''' <summary>
    ''' Manual target opened by LblSM; only TVDCYB_AfterSelect sets it, from the 说明书 column, so it
    ''' holds the last product that had one.
    ''' </summary>
    Dim ProInS As String

    ''' <summary>
    ''' Closing this window always ends the application: it releases the connection that Load opened
    ''' and then End stops the process. Every Me.Close in the update paths therefore exits the
    ''' program too.
    ''' </summary>
    Private Sub FrmDetails_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LocalData.con.Close()
        LocalData.con = Nothing
        End '关闭整个应用程序
    End Sub

    ''' <summary>
    ''' Startup order matters here: the connection is opened before the first tree query, and the
    ''' update check runs last, so the tree is already built when the prompt appears.
    ''' </summary>
    Private Sub FrmDetails_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Showing and then hiding FrmMsg creates its default instance and runs its Load while
        ' keeping it out of sight; ToolStripMenuItem4 later brings the same instance to the front.
        FrmMsg.Show()
        FrmMsg.Hide()
        LocalData.con.Open()
        ' The three account items appear only when both the stored name and password are non-blank
        ' after trimming.
        If LocalData.UserName.Trim <> "" And LocalData.UserPassword.Trim <> "" Then
            TUser.Visible = True
            TfindPWD.Visible = True
            TmodiPwd.Visible = True
        Else
            TUser.Visible = False
            TfindPWD.Visible = False
            TmodiPwd.Visible = False
        End If

        ' The customer flag overrides the login check above, so a customer never sees the account
        ' items, even with credentials stored.
        If LocalData.IsCustomer = True Then
            TUser.Visible = False
            TfindPWD.Visible = False
            TmodiPwd.Visible = False
        End If

        ' Default description text; TVDCYB_AfterSelect writes the same text back when a product
        ' has no 简要说明.
        Label1.Text = "     示例科技股份有限公司成立于2001年8月，是一家专注于能源计量与节能控制相关产品研发、"
        Label1.Text += " 生产与销售的国家重点高新技术企业，在电测控与热计量领域处于引领地位。公司坚持以科技创新引领企业发展，"
        Label1.Text += "历经十余年，已经形成集成电路、电测控、热计量、智能电工四大系列产品体系，公司产品已成功应用于多个大型交通枢纽、 "
        Label1.Text += "体育场馆及会展中心、文化场馆、公共建筑能耗监测系统、通讯基站能耗检测项目、 "
        Label1.Text += "制造企业生产线能耗检测项目等国家及行业重大工程项目。"
        ' Raises the form 100 pixels above its designer start position.
        Top = Top - 100
        ' The skin file is looked up in the executable's folder, not the current working
        ' directory.
        Me.SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        ' Category "A" matches tab index 0 in TXTXMK_SelectedIndexChanged, so the first tab's tree
        ' is ready before any tab change.
        InitTree2(TVDCYB, "A")


        ' The outer Try discards any failure in the update check, such as a missing node or an
        ' error from the service, so the form still opens with no message.
        Try
            '更新列表初始化
            Dim listFile As String = Application.StartupPath & "\UpdateList.xml"
            Try
                ' Parsing the list file here works as a check: if it fails, the error is shown and
                ' Me.Close ends the program through FormClosing; Return skips the rest of Load.
                updaterXmlFiles = New XmlFiles(listFile)
            Catch
                MessageBox.Show("配置文件出错!", "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return
            End Try
            '创建更新列表xml
            Dim xml As XmlFiles = New XmlFiles(listFile)
            Dim updateLists As XmlNodeList = xml.GetNodeList("AutoUpdater/Updater")
            Dim t_Version As String = ""
            ' The version is read only when exactly three Updater nodes exist, and it comes from
            ' the first child of the second node. With any other count, t_Version stays "", so any
            ' non-empty server version counts as new.
            If (updateLists.Count = 3) Then
                '获取updateList的值
                Dim node As XmlNode = updateLists.Item(1)
                t_Version = node.FirstChild.Value
            End If
            ' The comparison is plain string inequality, not an ordering. "1.0" against "1.0.0",
            ' or a server version lower than the local one, both trigger the prompt.
            Dim v_Version As String = LocalData.service.GetVersion()
            If t_Version <> v_Version Then
                Dim result As DialogResult
                result = MessageBox.Show("有新版本，是否更新？", "升级", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.OK Then
                    ' The updater is started first; closing this window then ends the process
                    ' through FormClosing's End (under Mono, End inside Application.Exit hangs).
                    System.Diagnostics.Process.Start(Application.StartupPath & "\AutoUpdater.exe")
                    Me.Close()
                End If
            Else
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds a three-level tree from three queries: series for the given category, then
    ''' second-level series, then existing products. The lower levels are joined in memory with
    ''' DataTable.Select on trimmed ID strings, so a child appears only under the parent whose ID
    ''' equals it exactly.
    ''' </summary>
    Private Function InitTree(ByVal TV As TreeView, ByVal Serial As String)
        TV.Nodes.Clear()
        Logic = New WorkLogic
        Dim ProductSerial2 As DataTable
        Dim ProductSerialTable2 As DataTable
        Dim ProductTable As DataTable
        Dim strWhere4 As String = "select * from 产品系列二级 order by 排列顺序 asc "
        ProductSerialTable2 = Logic.DataQuery(strWhere4)

        Logic = New WorkLogic
        Dim strWhere5 As String = "select * from 产品列表 where 是否存在='是' "
        ProductTable = Logic.DataQuery(strWhere5)

        Logic = New WorkLogic
        ' Single quotes in the category are doubled, so a value containing an apostrophe stays
        ' inside the SQL literal.
        Dim strWhere3 As String = "select * from 产品系列表 where 大类ID='" & Serial.Trim.Replace("'", "''") & "' order by 排列顺序 asc "
        ProductSerial2 = Logic.DataQuery(strWhere3)
        If ProductSerial2.Rows.Count > 0 Then
            For Each R1 As DataRow In ProductSerial2.Rows
                Dim TNodeA As New TreeNode
                TNodeA.Text = R1("系列名称")
                TNodeA.Tag = R1("系列ID")
                TNodeA.ImageIndex = 3
                TNodeA.SelectedImageIndex = 2
                Dim TNodeB As New TreeNode

                Dim rowsDE() As DataRow       '创建筛选后的数据数组
                ' The filter is an exact string match, so a series row with ID "A1" picks only
                ' second-level rows whose 产品系列ID is exactly "A1".
                rowsDE = ProductSerialTable2.Select("产品系列ID='" & R1("系列ID").ToString.Trim & "'")
                If rowsDE.Length > 0 Then
                    For nH As Integer = 0 To rowsDE.Length - 1
                        TNodeB = New TreeNode
                        TNodeB.Text = rowsDE(nH)("二级系列名称").ToString.Trim
                        TNodeB.Tag = rowsDE(nH)("二级系列ID").ToString.Trim
                        TNodeB.ImageIndex = 0
                        TNodeB.SelectedImageIndex = 2
                        TNodeA.Nodes.Add(TNodeB)

                        Dim TNodeC As New TreeNode
                        Dim rowsDE2() As DataRow       '创建筛选后的数据数组
                        ' The same exact-match rule links products to a second-level series
                        ' through 二级系列ID.
                        rowsDE2 = ProductTable.Select("产品二级系列ID='" & rowsDE(nH)("二级系列ID").ToString.Trim & "'")
                        If rowsDE2.Length > 0 Then
                            For HH As Integer = 0 To rowsDE2.Length - 1
                                TNodeC = New TreeNode

                                TNodeC.Text = rowsDE2(HH)("产品名称").ToString.Trim
                                TNodeC.Tag = rowsDE2(HH)("产品ID").ToString.Trim
                                TNodeC.ImageIndex = 1
                                TNodeC.SelectedImageIndex = 2
                                TNodeB.Nodes.Add(TNodeC)
                            Next
                        End If
                    Next
                End If


                ' Unlike InitTree2, a series node is added even when it has no children.
                TV.Nodes.Add(TNodeA)

            Next
            ' After building, the first series is expanded and the first product under its first
            ' second-level series is selected. Setting SelectedNode raises AfterSelect, which
            ' fills the detail panel.
            If TV.Nodes.Count > 0 Then
                TV.Nodes(0).ExpandAll()
                TV.TopNode = TV.Nodes(0)
                If TV.Nodes(0).Nodes.Count > 0 Then
                    Dim FN As TreeNode = TV.Nodes(0).Nodes(0)
                    If FN.Nodes.Count > 0 Then
                        TV.SelectedNode = FN.Nodes(0)
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a two-level tree: series for the given category, each followed by its verified,
    ''' existing products. Series with no matching products are left out. No node is selected here,
    ''' so the detail panel keeps whatever the last selection put there.
    ''' </summary>
    Private Function InitTree2(ByVal TV As TreeView, ByVal Serial As String)
        TV.Nodes.Clear()
        Logic = New WorkLogic
        Logic = New WorkLogic  '加入一个新的Logic，否则会报数据读取器打开的错

        Dim ProductTable As DataTable
        Dim ProductSerial As DataTable


        ' Products must have both 是否存在 and 是否验证 set to '是'; InitTree requires only the first.
        Dim strWhere5 As String = "select * from 产品列表 where 是否存在='是' and 是否验证='是' "
        ProductTable = Logic.DataQuery(strWhere5)

        Logic = New WorkLogic
        Dim strWhere3 As String = "select * from 产品系列表 where 大类ID='" & Serial.Trim.Replace("'", "''") & "' order by 排列顺序 asc "
        ProductSerial = Logic.DataQuery(strWhere3)
        If ProductSerial.Rows.Count > 0 Then
            For Each R1 As DataRow In ProductSerial.Rows


                Dim TNodeA As New TreeNode
                Dim nodeChild As New TreeNode

                Dim rowsDE() As DataRow

                ' The match is a substring LIKE, not equality. A series ID "A1" matches products
                ' whose 产品二级系列ID is "A1", "A12" or "XA1", so one product can appear under several
                ' series.
                rowsDE = ProductTable.Select("产品二级系列ID like '%" & R1("系列ID").ToString.Trim & "%'")

                ' Only series with at least one product get a node.
                If rowsDE.Length > 0 Then

                    TNodeA.Text = R1("系列名称")
                    TNodeA.Tag = R1("系列ID")
                    TNodeA.ImageIndex = 3
                    TNodeA.SelectedImageIndex = 2

                    For HH As Integer = 0 To rowsDE.Length - 1
                        nodeChild = New TreeNode

                        nodeChild.Text = rowsDE(HH)("产品名称").ToString.Trim
                        nodeChild.Tag = rowsDE(HH)("产品ID").ToString.Trim
                        nodeChild.ImageIndex = 1
                        nodeChild.SelectedImageIndex = 2
                        TNodeA.Nodes.Add(nodeChild)
                    Next
                    TV.Nodes.Add(TNodeA)

                End If
            Next
            If TV.Nodes.Count > 0 Then
                ' Every root node added above has at least one child, so this loop expands the
                ' first root and stops there.
                For Each R As TreeNode In TV.Nodes

                    If R.Nodes.Count > 0 Then
                        R.ExpandAll()
                        Exit For
                    End If
                Next
            End If
        End If
    End Function

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblDetails.LinkClicked
        ' Process.Start hands the address to the shell, which opens it with the default handler.
        Process.Start(PelbevanUrl)
    End Sub

    Private Sub FrmDetails_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub 查看当前最新公告ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看当前最新公告ToolStripMenuItem.Click
        FrmPush.ShowDialog()
    End Sub

    ''' <summary>
    ''' End stops the process at once and does not raise FormClosing, so the connection is not
    ''' closed through that handler on this path.
    ''' </summary>
    Private Sub 系统退出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 系统退出ToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Manual update check, the same as the one in Load, with one difference: when the versions
    ''' match it tells the user so. A bad list file still closes the form and therefore the program.
    ''' </summary>
    Private Sub 在线升级ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 在线升级ToolStripMenuItem1.Click
        Dim t_Version As String = ""
        Try
            '更新列表初始化
            Dim listFile As String = Application.StartupPath & "\UpdateList.xml"
            Try
                updaterXmlFiles = New XmlFiles(listFile)
            Catch
                MessageBox.Show("配置文件出错!", "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.Close()
                Return
            End Try
            '创建更新列表xml
            Dim xml As XmlFiles = New XmlFiles(listFile)
            Dim updateLists As XmlNodeList = xml.GetNodeList("AutoUpdater/Updater")

            ' The same rule as in Load: the version is read only with exactly three Updater nodes,
            ' from the second one; otherwise it stays "".
            If (updateLists.Count = 3) Then
                '获取updateList的值
                Dim node As XmlNode = updateLists.Item(1)
                t_Version = node.FirstChild.Value
            End If
            Dim v_Version As String = LocalData.service.GetVersion()
            ' With t_Version "" and a server answer of "2.0", the strings differ and the prompt
            ' appears. Only identical strings reach the "up to date" message.
            If t_Version <> v_Version Then
                Dim result As DialogResult
                result = MessageBox.Show("有新版本，是否更新？", "升级", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.OK Then
                    System.Diagnostics.Process.Start(Application.StartupPath & "\AutoUpdater.exe")
                    Me.Close()

                End If
            Else
                MessageBox.Show("已更新至最高版本！")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 关于AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 关于AboutToolStripMenuItem.Click
        FrmAbout.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        InitEquip()
    End Sub

    ''' <summary>
    ''' Requires a product picked in TVDCYB, whose AfterSelect sets ModID. The row is queried again
    ''' by ID without the 是否存在 filter, its serial-port settings are copied into LocalData.EquipData,
    ''' and then the test form is opened. In VB, a Nothing string also equals "", so having no
    ''' selection at all stops at the first check.
    ''' </summary>
    Private Sub InitEquip()
        If LocalData.EquipData.ModID = "" Then
            MessageBox.Show("请先选中一个产品")
            Exit Sub
        Else
            Dim strWhere As String = "select * from 产品列表 where 产品ID='" & LocalData.EquipData.ModID.Trim.Replace("'", "''") & "'"

            Dim ModTable As DataTable = Logic.DataQuery(strWhere)
            If ModTable.Rows.Count > 0 Then
                ' A row whose 产品名称 is null is skipped without any message, and EquipData keeps its
                ' earlier values.
                If IsDBNull(ModTable.Rows(0)("产品名称")) = False Then
                    LocalData.EquipData.ModID = ModTable.Rows(0)("产品ID").ToString.Trim
                    ' ModName is taken from the short-name column, and that value alone decides
                    ' which test form opens below.
                    LocalData.EquipData.ModName = ModTable.Rows(0)("产品名称简称").ToString.Trim
                    LocalData.EquipData.ModRealName = ModTable.Rows(0)("产品名称").ToString.Trim
                    LocalData.EquipData.ModBtlstr = ModTable.Rows(0)("波特率组合").ToString.Trim
                    LocalData.EquipData.ModBtlStrSearch = ModTable.Rows(0)("搜索波特率").ToString.Trim
                    LocalData.EquipData.ModbtlIndex = ModTable.Rows(0)("波特率默认值")
                    LocalData.EquipData.ModVerfyStr = ModTable.Rows(0)("校验位组合").ToString.Trim
                    LocalData.EquipData.ModVerfyStrSearch = ModTable.Rows(0)("搜索校验").ToString.Trim
                    LocalData.EquipData.ModVerfyIndex = ModTable.Rows(0)("校验位默认值")
                    LocalData.EquipData.ModProtrolstr = ModTable.Rows(0)("通讯方式组合").ToString.Trim
                    LocalData.EquipData.ModProtrolIndex = ModTable.Rows(0)("通讯方式默认值")
                    ' Select Case runs only the first Case that matches the trimmed short name.
                    ' Several names share one form, and each Show reuses that form's default
                    ' instance. A name not listed here opens nothing and shows no message.
                    Select Case LocalData.EquipData.ModName.Trim
                        Case "IXTETOR9033F"
                            Frm9033F.Show()
                        Case "HBDMSD60"
                            FrmHBDMSD60.Show()
                        Case "MODBUS84", "MODBUS60", "MODBUS30"
                            Frm84.Show()
                        Case "MODBUS48"
                            Frm48.Show()
                        Case "EX8610"
                            FrmEX8610.Show()
                        Case "ZHZJ"
                            FrmZhzj.Show()
                        Case "LCPDM48A"
                            FrmM48A.Show()
                        Case "EDAZL4B", "EDAZL5B", "EDAZL6B"
                            FrmEDAZL.Show()
                        Case "IXTETOR9011D", "IXTETOR9033D", "IXTETOR9133A", "IXTETOR9133AT1", "IXTETOR9133DP"
                            Frm9011D.Show()
                        Case "IXTETOR9015", "IXTETOR9017", "IXTETOR9018"
                            Frm9015.Show()
                        Case "IXTETOR9033A"
                            Frm9033.Show()
                        Case "DDSD11380"
                            FrmDDSD113.Show()
                        Case "LCDGDMSD60", "MIVOTIX4A"
                            FrmDMSD.Show()
                        Case "EDAZL2B", "EDAZL4B", "DDSD113", "LCDGDDSD114", "DDSY115"
                            FrmEDAZL.Show()
                        Case "EX25463"
                            FrmEX2.Show()
                        Case "EX82", "EX84"
                            FrmEX8.Show()
                        Case "EX8015", "EX8016"
                            FrmEX8015.Show()
                        Case "EX8017", "EX8018"
                            FrmEX8017.Show()
                        Case "EX833I", "EX833II", "EX833III", "EX833IV", "EX833V", "EX4610"
                            FrmEX833.Show()
                        Case "EX833I4G", "EX8013"
                            FrmEX833I4G.Show()
                        Case "JMPDKGL", "LCPU48"
                            FrmJMPD.Show()
                        Case "LCDGDTSD106", "LCDGDTSD206", "LCDGDTSD207", "LCDGDTSD208"
                            FrmTest.Show()
                        Case "LCDGDTSD206_3000"
                            FrmDTSD2063000.Show()
                        Case "LCDGDTSDZIGBEE"
                            FrmLCDGDTSDZIGBEE.Show()
                        Case "LCDGDTSD209", "LCDGDTSD6000"
                            FrmLCDGDTSD209.Show()
                    End Select
                End If
            Else
                MessageBox.Show("未找到该产品")
            End If
        End If
    End Sub

    Private Sub 在线升级ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 在线升级ToolStripMenuItem.Click
        Dim t_Version As String = ""
        Try
            '更新列表初始化
            Dim listFile As String = Application.StartupPath & "\UpdateList.xml"
            Try
                updaterXmlFiles = New XmlFiles(listFile)
            Catch
                MessageBox.Show("配置文件出错!", "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return
            End Try
            '创建更新列表xml
            Dim xml As XmlFiles = New XmlFiles(listFile)
            Dim updateLists As XmlNodeList = xml.GetNodeList("AutoUpdater/Updater")


            If (updateLists.Count = 3) Then
                '获取updateList的值
                Dim node As XmlNode = updateLists.Item(1)
                t_Version = node.FirstChild.Value
            End If
            Dim v_Version As String = LocalData.service.GetVersion()
            If t_Version <> v_Version Then
                Dim result As DialogResult
                result = MessageBox.Show("有新版本，是否更新？", "升级", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.OK Then
                    System.Diagnostics.Process.Start(Application.StartupPath & "\AutoUpdater.exe")
                    Me.Close()
                End If
            Else
                MessageBox.Show("已更新至最高版本！")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        FrmTool.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        FrmSearch.ShowDialog()
    End Sub

    ''' <summary>
    ''' Tab indexes 0 to 5 map to the category letters "A" to "F". The tree, picture and labels are
    ''' single controls, and adding them to another tab page's Controls moves them there, because a
    ''' control has only one parent. After the move the tree is rebuilt for that letter. Any other
    ''' index does nothing.
    ''' </summary>
    Private Sub TXTXMK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTXMK.SelectedIndexChanged
        Select Case TXTXMK.SelectedIndex
            Case 0
                TabPage1.Controls.Add(TVDCYB)
                TabPage1.Controls.Add(PictureBox1)
                TabPage1.Controls.Add(LblDetails)
                TabPage1.Controls.Add(LblDetails)
                TabPage1.Controls.Add(LblSM)
                TabPage1.Controls.Add(Label1)
                InitTree2(TVDCYB, "A")
            Case 1
                TabPage2.Controls.Add(TVDCYB)
                TabPage2.Controls.Add(PictureBox1)
                TabPage2.Controls.Add(LblDetails)
                TabPage2.Controls.Add(LblDetails)
                TabPage2.Controls.Add(LblSM)
                TabPage2.Controls.Add(Label1)
                InitTree2(TVDCYB, "B")
            Case 2
                TabPage3.Controls.Add(TVDCYB)
                TabPage3.Controls.Add(PictureBox1)
                TabPage3.Controls.Add(LblDetails)
                TabPage3.Controls.Add(LblDetails)
                TabPage3.Controls.Add(LblSM)
                TabPage3.Controls.Add(Label1)
                InitTree2(TVDCYB, "C")
            Case 3
                TabPage4.Controls.Add(TVDCYB)
                TabPage4.Controls.Add(PictureBox1)
                TabPage4.Controls.Add(LblDetails)
                TabPage4.Controls.Add(LblDetails)
                TabPage4.Controls.Add(LblSM)
                TabPage4.Controls.Add(Label1)
                InitTree2(TVDCYB, "D")
            Case 4
                TabPage5.Controls.Add(TVDCYB)
                TabPage5.Controls.Add(PictureBox1)
                TabPage5.Controls.Add(LblDetails)
                TabPage5.Controls.Add(LblDetails)
                TabPage5.Controls.Add(LblSM)
                TabPage5.Controls.Add(Label1)
                InitTree2(TVDCYB, "E")
            Case 5
                TabPage6.Controls.Add(TVDCYB)
                TabPage6.Controls.Add(PictureBox1)
                TabPage6.Controls.Add(LblDetails)
                TabPage6.Controls.Add(LblDetails)
                TabPage6.Controls.Add(LblSM)
                TabPage6.Controls.Add(Label1)
                InitTree2(TVDCYB, "F")
        End Select
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' TopMost is set before Show, so the message window stays above the other windows once it
        ' appears.
        FrmMsg.TopMost = True
        FrmMsg.Show()
    End Sub

    Private Sub 修改密码ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TmodiPwd.Click
        FrmChgPass.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem5.Click
        FrmImprovePlan.ShowDialog()
    End Sub

    Private Sub TfindPWD_Click(sender As System.Object, e As System.EventArgs) Handles TfindPWD.Click
        FrmFindPwd.ShowDialog()
    End Sub

    ''' <summary>
    ''' Whatever node is selected, its Tag becomes ModID. Series nodes carry series IDs, so a series
    ''' selection normally finds no product row and falls to the Else branch. It still leaves ModID
    ''' set, so Button1 then reports that the product was not found.
    ''' </summary>
    Private Sub TVDCYB_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TVDCYB.AfterSelect
        Dim Typeid As String = ""
        Typeid = e.Node.Tag
        LocalData.EquipData.ModID = Typeid
        Dim strWhere As String = "select * from 产品列表 where 产品ID='" & Typeid.Trim.Replace("'", "''") & "' and 是否存在='是'"
        Dim ModTable As DataTable = Logic.GetDataTable(strWhere)

        If ModTable.Rows.Count > 0 Then
            ' The detail link shows only when the product has a web address, and PelbevanUrl then
            ' takes that address.
            If IsDBNull(ModTable.Rows(0)("外网网址")) = False Then
                LblDetails.Visible = True
                PelbevanUrl = ModTable.Rows(0)("外网网址").ToString.Trim
            Else
                LblDetails.Visible = False
            End If
            ' Label1 is cleared before the Try. If the picture load throws, the steps after it are
            ' skipped: Label1 stays empty and LblSM keeps its previous visibility.
            Label1.Text = ""
            Try
                If IsDBNull(ModTable.Rows(0)("图片")) = False Then
                    ' The 图片 column holds a file name relative to the program folder. A missing
                    ' file makes Image.FromFile throw, which sends control to the Catch block.
                    PictureBox1.Image = Image.FromFile(Application.StartupPath.Trim() & "/" & ModTable.Rows(0)("图片").ToString.Trim())
                Else
                    PictureBox1.Image = Image.FromFile(Application.StartupPath.Trim() & "/syravio.jpg")
                End If
                ' The manual link is shown only when 说明书 has a value, and that value becomes what
                ' LblSM opens.
                If IsDBNull(ModTable.Rows(0)("说明书")) = False Then
                    ProInS = ModTable.Rows(0)("说明书").ToString.Trim
                    LblSM.Visible = True
                Else
                    LblSM.Visible = False
                End If
                If IsDBNull(ModTable.Rows(0)("简要说明")) = False Then
                    Label1.Text = "    " + ModTable.Rows(0)("简要说明").ToString.Trim
                Else
                    Label1.Text = "     示例科技股份有限公司成立于2001年8月，是一家专注于能源计量与节能控制相关产品研发、"
                    Label1.Text += " 生产与销售的国家重点高新技术企业，在电测控与热计量领域处于引领地位。公司坚持以科技创新引领企业发展，"
                    Label1.Text += "历经十余年，已经形成集成电路、电测控、热计量、智能电工四大系列产品体系，公司产品已成功应用于多个大型交通枢纽、 "
                    Label1.Text += "体育场馆及会展中心、文化场馆、公共建筑能耗监测系统、通讯基站能耗检测项目、 "
                    Label1.Text += "制造企业生产线能耗检测项目等国家及行业重大工程项目。"
                End If
            Catch ex As Exception
                ' The default picture replaces a picture file that failed to load.
                PictureBox1.Image = Image.FromFile(Application.StartupPath.Trim() & "/syravio.jpg")
            End Try
        Else
            ' No matching row leaves LblSM, Label1 and PelbevanUrl as the previous product left
            ' them.
            LblDetails.Visible = False
            PictureBox1.Image = Image.FromFile(Application.StartupPath.Trim() & "/syravio.jpg")
        End If
    End Sub

    Private Sub LblSM_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblSM.LinkClicked
        ' The stored 说明书 value goes to the shell, which opens it with whatever program is
        ' associated with it.
        Process.Start(ProInS)
    End Sub
End Class
