Partial Class frmApproveToPerson
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mcc_PersonID6 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtJALTELIX3 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX2 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX1 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX6 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX5 As System.Windows.Forms.TextBox
    Friend WithEvents txtJALTELIX4 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnImportExcel As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt_norrarix_engin As System.Windows.Forms.TextBox
    Friend WithEvents lbl_norrarix_engin As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Private Sub InitializeComponent()
        Me.tlbMenubar = New Tiger.ToolBar
        Me.XpGradientPanel1 = New mdobler.XPCommonControls.XPGradientPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonBar1 = New Janus.Windows.ButtonBar.ButtonBar
        Me.gexTree = New Janus.Windows.GridEX.GridEX
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gexLeaveForm = New Janus.Windows.GridEX.GridEX
        Me.Sta_showcode = New System.Windows.Forms.StatusBarPanel
        Me.Sta_showrecord = New System.Windows.Forms.StatusBarPanel
        Me.sta_status = New System.Windows.Forms.StatusBarPanel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Dim status As New System.Windows.Forms.StatusBar

        Dim captions() As String = {"เพิ่ม", "แก้ไข", "ลบ", "บันทึก", "ยกเลิก", "แรก", "ก่อน", "ต่อไป", "ท้ายสุด", "ค้นหา", "", "", "ออก"}
        For i As Integer = 0 To captions.Length - 1
            Me.tlbMenubar.Buttons.Add(New System.Windows.Forms.ToolBarButton(captions(i)) With {.Tag = i + 1})
        Next
        Me.tlbMenubar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbMenubar.Form = Me

        status.ShowPanels = True
        status.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sta_status, Me.Sta_showcode, Me.Sta_showrecord})
        Me.sta_status.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring

        ' Group list on the left: group code and the six approvers, each shown through the person list.
        Me.gexTree.DropDowns.Add(New Janus.Windows.GridEX.GridEXDropDown With {.Key = "person", .ValueMember = "personid", .DisplayMember = "personcode"})
        Me.gexTree.RootTable = New Janus.Windows.GridEX.GridEXTable
        Me.gexTree.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("GroupID") With {.DataMember = "groupid", .Visible = False})
        Me.gexTree.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("groupcode") With {.DataMember = "groupcode", .Caption = "กลุ่ม", .Width = 90})
        For i As Integer = 1 To 6
            Me.gexTree.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("personid" & i) With {.DataMember = "personid" & i, .Caption = "ผู้อนุมัติ " & i, .Width = 120, .DropDown = Me.gexTree.DropDowns(0)})
        Next
        Me.gexTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonBar1.Height = 24
        Me.Panel1.Controls.Add(Me.gexTree)
        Me.Panel1.Controls.Add(Me.ButtonBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Width = 330
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Left

        ' Edit panel: the group code, its approvers in order, the remark and the approved units.
        Me.txt_groupcode = New System.Windows.Forms.TextBox With {.Name = "txt_groupcode"}
        Me.txt_remark = New System.Windows.Forms.TextBox With {.Name = "txt_remark"}
        Me.mcc_PersonID1 = NewPersonCombo("mcc_PersonID1")
        Me.mcc_PersonID2 = NewPersonCombo("mcc_PersonID2")
        Me.mcc_PersonID3 = NewPersonCombo("mcc_PersonID3")
        Me.mcc_PersonID4 = NewPersonCombo("mcc_PersonID4")
        Me.mcc_PersonID5 = NewPersonCombo("mcc_PersonID5")
        Me.mcc_PersonID6 = NewPersonCombo("mcc_PersonID6")
        Me.lbl_personid3 = New System.Windows.Forms.Label With {.Text = "ผู้อนุมัติ 3"}
        Me.Label1 = New System.Windows.Forms.Label With {.Text = "ผู้อนุมัติ 4"}
        Me.Label2 = New System.Windows.Forms.Label With {.Text = "ผู้อนุมัติ 5"}
        Me.Label3 = New System.Windows.Forms.Label With {.Text = "ผู้อนุมัติ 6"}
        Dim rows() As Object = {New System.Windows.Forms.Label With {.Text = "รหัสกลุ่ม"}, Me.txt_groupcode,
                                New System.Windows.Forms.Label With {.Text = "ผู้อนุมัติ 1"}, Me.mcc_PersonID1,
                                New System.Windows.Forms.Label With {.Text = "ผู้อนุมัติ 2"}, Me.mcc_PersonID2,
                                Me.lbl_personid3, Me.mcc_PersonID3, Me.Label1, Me.mcc_PersonID4,
                                Me.Label2, Me.mcc_PersonID5, Me.Label3, Me.mcc_PersonID6,
                                New System.Windows.Forms.Label With {.Text = "หมายเหตุ"}, Me.txt_remark}
        For i As Integer = 0 To rows.Length - 1 Step 2
            Dim lbl As System.Windows.Forms.Control = CType(rows(i), System.Windows.Forms.Control)
            Dim box As System.Windows.Forms.Control = CType(rows(i + 1), System.Windows.Forms.Control)
            lbl.SetBounds(10, 12 + i * 14, 90, 20)
            box.SetBounds(105, 10 + i * 14, 260, 22)
            Me.Panel2.Controls.Add(lbl)
            Me.Panel2.Controls.Add(box)
        Next
        Me.Label4 = New System.Windows.Forms.Label With {.Text = "รูปแบบ", .Visible = False}
        Me.ComboBox1 = New System.Windows.Forms.ComboBox With {.Visible = False}
        Me.Label4.SetBounds(380, 12, 60, 20)
        Me.ComboBox1.SetBounds(445, 10, 60, 22)
        Me.txtJALTELIX1 = New System.Windows.Forms.TextBox With {.Visible = False}
        Me.txtJALTELIX2 = New System.Windows.Forms.TextBox With {.Visible = False}
        Me.txtJALTELIX3 = New System.Windows.Forms.TextBox With {.Visible = False}
        Me.txtJALTELIX4 = New System.Windows.Forms.TextBox With {.Visible = False}
        Me.txtJALTELIX5 = New System.Windows.Forms.TextBox With {.Visible = False}
        Me.txtJALTELIX6 = New System.Windows.Forms.TextBox With {.Visible = False}
        Dim pattern() As System.Windows.Forms.TextBox = {Me.txtJALTELIX1, Me.txtJALTELIX2, Me.txtJALTELIX3, Me.txtJALTELIX4, Me.txtJALTELIX5, Me.txtJALTELIX6}
        For i As Integer = 0 To pattern.Length - 1
            pattern(i).SetBounds(380, 38 + i * 28, 125, 22)
        Next
        Me.lbl_norrarix_engin = New System.Windows.Forms.Label With {.Text = "Email"}
        Me.txt_norrarix_engin = New System.Windows.Forms.TextBox
        Me.lbl_norrarix_engin.SetBounds(10, 240, 90, 20)
        Me.txt_norrarix_engin.SetBounds(105, 238, 260, 22)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox With {.Text = "ฝ่ายบุคคลอนุมัติแทนผู้อนุมัติได้"}
        Me.CheckBox2 = New System.Windows.Forms.CheckBox With {.Text = "อนุมัติข้ามบริษัท"}
        Me.CheckBox1.SetBounds(10, 266, 400, 22)
        Me.CheckBox2.SetBounds(10, 290, 400, 22)
        Me.mcc_approveotgroup = New Janus.Windows.GridEX.EditControls.MultiColumnCombo With {.DisplayMember = "name", .ValueMember = "id", .Enabled = False}
        Me.mcc_approveotgroup.SetBounds(10, 316, 200, 22)
        Me.btnImportExcel = New System.Windows.Forms.Button With {.Text = "Import Excel"}
        Me.btnImportExcel.SetBounds(220, 315, 100, 24)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel With {.Text = "ตัวอย่างไฟล์"}
        Me.LinkLabel1.SetBounds(330, 319, 120, 20)
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.ComboBox1, Me.txtJALTELIX1, Me.txtJALTELIX2, Me.txtJALTELIX3, Me.txtJALTELIX4, Me.txtJALTELIX5, Me.txtJALTELIX6, Me.lbl_norrarix_engin, Me.txt_norrarix_engin, Me.CheckBox1, Me.CheckBox2, Me.mcc_approveotgroup, Me.btnImportExcel, Me.LinkLabel1})

        ' Units (or persons) the group approves.
        Me.gexLeaveForm.RootTable = New Janus.Windows.GridEX.GridEXTable
        Me.gexLeaveForm.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("CmbCode") With {.DataMember = "code", .Width = 100})
        Me.gexLeaveForm.RootTable.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("CmbName") With {.DataMember = "name", .Width = 250})
        Me.gexLeaveForm.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexLeaveForm.SetBounds(10, 346, 500, 200)
        Me.gexLeaveForm.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel2.Controls.Add(Me.gexLeaveForm)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.AutoScroll = True

        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.Controls.Add(Me.Panel2)
        Me.XpGradientPanel1.Controls.Add(Me.Splitter1)
        Me.XpGradientPanel1.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.Controls.Add(Me.tlbMenubar)
        Me.Controls.Add(status)
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.KeyPreview = True
        Me.Text = "กำหนดผู้อนุมัติ"
    End Sub

    Private Shared Function NewPersonCombo(ByVal name As String) As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Dim mcc As New Janus.Windows.GridEX.EditControls.MultiColumnCombo With {.Name = name, .DisplayMember = "personcode", .ValueMember = "personid"}
        mcc.DropDownList.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("personcode") With {.DataMember = "personcode", .Width = 250})
        mcc.DropDownList.Columns.Add(New Janus.Windows.GridEX.GridEXColumn("company_code") With {.DataMember = "company_code", .Width = 80})
        Return mcc
    End Function
End Class
