' Lets the user choose a set of employees, view and edit their allowance and diligence-scheme
' columns from TAP_DataTime in the gexPerson grid, and write the edited rows back. On load it
' fills every lookup table in ds_Table, sets which grid columns and bulk-fill options appear
' according to LoginTime.TypeProcess and case_, and attaches the filter controls to
' Load_DataOption. Each filter change rebuilds a WHERE fragment and reloads the "Person" table.
' Button3 and Button7 stamp one value onto every loaded row, and Button1 saves only the modified
' rows inside one transaction. case_ must be set before the form loads, because Load reads it to
' pick the layout.
Imports System.Data.SqlClient
Public Class frmSetGroupDiligent
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' ds_Table holds the lookup tables and the editable "Person" table under fixed names, which
    ''' later code looks up again. ds_TableL holds only the Select_Case option list for
    ''' MultiColumnCombo1.
    ''' </summary>
    Dim ds_Table As New DataSet, ds_TableL As New DataSet
    ''' <summary>
    ''' da_Table fills the lookup tables and the company thresholds, and da_ fills "Person"; both
    ''' are built on adoConn.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", ""), da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Slots 1 to 7 hold the captions of the fields that Button7 can fill. Select_Case turns each
    ''' non-empty slot into an option whose ID is the slot number.
    ''' </summary>
    Dim ShowLabel(8) As String
    ''' <summary>
    ''' Set by the caller before the form is shown. A value of 1 switches the P86 and P135 modes to
    ''' their alternate layouts, and any other value keeps the default layout for those modes.
    ''' </summary>
    Public case_ As Integer = 0

    ''' <summary>
    ''' Builds the ID/P_Name option table from ShowLabel slots 1 to 7 and skips empty slots, so each
    ''' ID equals its slot number. For example, mode 23 fills slots 1, 2 and 4, so the list holds
    ''' IDs 1, 2 and 4, and Button7 maps them to ElnoZo_Sp1, ElnoZo_Sp2 and SpDiligent_Elnozo.
    ''' Tables.Add throws if the DataSet already has a table named Select_Case, so this is called
    ''' once, on the fresh ds_TableL.
    ''' </summary>
    Public Function Select_Case(ByVal ds_Table1 As DataSet) As DataSet
        Dim TableS As DataTable
        Dim tRow As DataRow
        TableS = New DataTable
        TableS.TableName = "Select_Case"
        TableS.Columns.Add(New DataColumn("ID", GetType(System.Int32)))
        TableS.Columns.Add(New DataColumn("P_Name", GetType(System.String)))
        ds_Table1.Tables.Add(TableS)
        Try
            ds_Table1.Tables("Select_Case").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        If ShowLabel(1) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 1
            tRow("P_Name") = ShowLabel(1)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If
        If ShowLabel(2) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 2
            tRow("P_Name") = ShowLabel(2)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If

        If ShowLabel(3) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 3
            tRow("P_Name") = ShowLabel(3)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If

        If ShowLabel(4) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 4
            tRow("P_Name") = ShowLabel(4)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If
        If ShowLabel(5) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 5
            tRow("P_Name") = ShowLabel(5)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If
        If ShowLabel(6) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 6
            tRow("P_Name") = ShowLabel(6)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If
        If ShowLabel(7) <> "" Then
            tRow = ds_Table1.Tables("Select_Case").NewRow
            tRow("ID") = 7
            tRow("P_Name") = ShowLabel(7)
            ds_Table1.Tables("Select_Case").Rows.Add(tRow)
        End If
        Return ds_Table1
    End Function


    ''' <summary>
    ''' Replaces captions only when Lang is "E"; otherwise the captions set in the designer stay.
    ''' Labels are read in two batches, first after LoadLabel("G") and then after
    ''' LoadLabel(Me.Name). The same index numbers appear in both batches, so a line moved across
    ''' the second LoadLabel call would read from the other set.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)

            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label13.Text = LoginTime.Ck_Label(Me.Name, 6)
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 7)
            gexPerson.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            gexPerson.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexPerson.Tables(0).Columns(4).Caption = LoginTime.Ck_Label(Me.Name, 4)
            gexPerson.Tables(0).Columns(5).Caption = LoginTime.Ck_Label(Me.Name, 5)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)

            Button1.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 9)
            mccShift.DropDownList.Columns(0).Caption = TMsg.เบี้ยขยัน
            RadioButton1.Text = TMsg.วันที่
            Label10.Text = "To"
            CheckBox1.Text = TMsg.รายวัน
            CheckBox2.Text = TMsg.รายเดือน

        End If

    End Sub

    ''' <summary>
    ''' The order of steps matters. ShowLabel is cleared before the mode blocks fill it, the lookups
    ''' are loaded before handlers are attached and before the mode blocks, and Select_Case is built
    ''' last, so the final mode block that writes a slot decides its caption.
    ''' </summary>
    Private Sub frmSetGroupDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts false so that the first click on either employee combo rebinds both of them
        ' through SetEmp.
        ckcomboEmp = False
        LoadLang()
        ' Both dates start at the current moment, so the start-date filter covers only today until
        ' the user changes a date.
        ccbStart.Value = Now
        ccbEnd.Value = Now
        ' Cleared so that no bulk-fill option is offered unless one of the mode blocks below fills
        ' its slot.
        ShowLabel(1) = ""
        ShowLabel(2) = ""
        ShowLabel(3) = ""
        ShowLabel(4) = ""
        ShowLabel(5) = ""
        ShowLabel(6) = ""
        ShowLabel(7) = ""
        Load_DataSelect()
        setOptinClick()
        ' SpDiligent_Elnozo stays visible only for modes 23 and 35 at this point. The mode 40
        ' block below turns it on again.
        If LoginTime.TypeProcess <> 23 And LoginTime.TypeProcess <> 35 Then gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Visible = False
        ' In mode 35 the only option is slot 4, so Button7 can fill only SpDiligent_Elnozo.
        If LoginTime.TypeProcess = 35 Then
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Caption = "ค่าครองชีพ"
            ShowLabel(4) = "ค่าครองชีพ"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        ' This hides ElnoZo_Sp1 and Sp2 for every mode except 23. The 40, 33, 29 and 135 blocks
        ' turn them back on, so they must stay after this block.
        If LoginTime.TypeProcess <> 23 Then
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = False
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Visible = False
        Else
            ShowLabel(4) = "เงินเพิ่มพิเศษคอนโตโซ"
            ShowLabel(1) = "ค่าซักผ้า"
            ShowLabel(2) = "เบี้ขยันวันหยุด"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        ' This mode shows SpDiligent_Elnozo again after the check above hid it, and it replaces
        ' the scheme picker with per-column amounts.
        If LoginTime.TypeProcess = 40 Then
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Caption = "เงินเบี้ยขยัน"
            ShowLabel(4) = "เงินเบี้ยขยัน"
            ShowLabel(3) = "ค่ากะดึก"
            ShowLabel(2) = "ค่าเดินทางเหมา"
            ShowLabel(6) = "หักค่าเดินทางเหมา/วัน"
            ShowLabel(7) = "ค่าวิชาชีพ"
            ShowLabel(1) = "ค่าอาหารเหมา"
            ShowLabel(5) = "หักค่าอาหารเหมา/วัน"

            ' With mccShift and Button3 hidden, the user cannot stamp a scheme onto the rows, and
            ' only the per-column amounts can be bulk-filled.
            mccShift.Visible = False
            Button3.Visible = False
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Visible = True
            gexPerson.Tables(0).Columns(3).Visible = False
            Label1.Visible = False
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = "ค่าอาหารเหมา"
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Caption = "ค่าเดินทางเหมา"
            ' In mode 40 all seven Button7 targets are visible, which matches the seven ShowLabel
            ' slots filled above.
            gexPerson.Tables(0).Columns("ElnoZo_Sp3").Visible = True
            gexPerson.Tables(0).Columns("GroBol_D1").Visible = True
            gexPerson.Tables(0).Columns("GroBol_D2").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp4").Visible = True
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True

        End If
        ' Only slot 1 is filled in this mode, so Button7 offers just one option, which writes to
        ' ElnoZo_Sp1.
        If LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            ShowLabel(1) = "เงินค่าคุณภาพงาน"
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = "เงินค่าคุณภาพงาน"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        ' This mode has the same shape as the one above: one option in slot 1, mapped to
        ' ElnoZo_Sp1.
        If LoginTime.TypeProcess = 29 Then
            ShowLabel(1) = "Subsidy Allowance"
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = "Subsidy Allowance"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        ' In this layout GroBol_D1 is the only bulk-filled amount. MultiColumnCombo1 is left as it
        ' is, because Button7 and Button1 take their P86 branches and write TextBox4 straight into
        ' GroBol_D1. The three controls are placed from the right edge: Label1 at Width-220,
        ' TextBox4 at Width-110 and Button7 at Width-40.
        If (LoginTime.TypeProcess = EmName_VB.P86_ALLALIO) And case_ = 1 Then
            gexPerson.Tables(0).Columns("GroBol_D1").Caption = "ค่าทักษะ"
            gexPerson.Tables(0).Columns("GroBol_D1").Visible = True
            gexPerson.Tables(0).Columns("Column1").Visible = False
            mccShift.Visible = False
            Label1.Text = "ค่าทักษะ"
            Button3.Visible = False
            TextBox4.Visible = True
            Button7.Visible = True
            TextBox4.Left = Me.Width - 110
            Button7.Left = Me.Width - 40
            Label1.Left = Me.Width - 220
        End If
        ' Shows GroupBox1 with the three company-level threshold boxes. The captions of Sp1 to Sp3
        ' are taken from ShowLabel, so the grid headers and the bulk-fill list use the same text.
        If (LoginTime.TypeProcess = EmName_VB.P135_Selnovia) And case_ = 1 Then
            GroupBox1.Visible = True
            ShowLabel(1) = "เงินพิเศษ ข้อ 1"
            ShowLabel(2) = "เงินพิเศษ ข้อ 2"
            ShowLabel(3) = "เงินพิเศษ ข้อ 3"

            Me.Text = "กำหนดเงินพิเศษ การทำโอที"
            mccShift.Visible = False
            Button3.Visible = False
            gexPerson.Tables(0).Columns(3).Visible = False
            Label1.Visible = False
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = ShowLabel(1)
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Caption = ShowLabel(2)

            gexPerson.Tables(0).Columns("ElnoZo_Sp3").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp3").Caption = ShowLabel(3)
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
            ' The thresholds are loaded only in this mode, and saveComRalrabex writes them back only in it.
            LoadComRalrabex()
        End If
        ' Runs after every mode block, so the option list reflects the final state of ShowLabel.
        ds_TableL = Select_Case(ds_TableL)
        MultiColumnCombo1.SetDataBinding(ds_TableL, "Select_Case")
    End Sub
    ''' <summary>
    ''' Reads the three thresholds for the current company from TAM_SETUPCompany. Appending "" turns
    ''' a NULL into an empty string, which Val turns into 0. If no row is returned, the text boxes
    ''' keep their old contents.
    ''' </summary>
    Sub LoadComRalrabex()
        Try
            ' On the first call the table does not exist yet, so Tables(name) returns Nothing and
            ' Clear throws. The empty Catch lets execution continue, and the same pattern is used
            ' for every table in this form.
            ds_Table.Tables("Selnovia").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT " & _
 "DORDEVO_OTN1,DORDEVO_OTH1,DORDEVO_OTH2 " & _
 "From TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Selnovia", False)
        If ds_Table.Tables("Selnovia").Rows.Count > 0 Then
            DORDEVO_OTN1.Text = Val(ds_Table.Tables("Selnovia").Rows(0)("DORDEVO_OTN1") & "")
            DORDEVO_OTH1.Text = Val(ds_Table.Tables("Selnovia").Rows(0)("DORDEVO_OTH1") & "")
            DORDEVO_OTH2.Text = Val(ds_Table.Tables("Selnovia").Rows(0)("DORDEVO_OTH2") & "")
        End If

    End Sub
    ''' <summary>
    ''' Only the exit button calls this, so closing the window any other way does not store the
    ''' thresholds. A failed update is shown and returns False, which keeps the form open.
    ''' </summary>
    Function saveComRalrabex() As Boolean
        ' Only the P135 layout with case_ = 1 writes anything. In every other mode the function
        ' returns True without touching the database, so Button2 simply closes the form. Val keeps
        ' only a leading number, so "12x" is stored as 12 and "abc" as 0.
        If LoginTime.TypeProcess = EmName_VB.P135_Selnovia And case_ = 1 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = " Update  " & _
                "TAM_SETUPCompany " & _
                "set" & _
                " DORDEVO_OTN1=" & Val(DORDEVO_OTN1.Text) & ",DORDEVO_OTH1=" & Val(DORDEVO_OTH1.Text) & ",DORDEVO_OTH2=" & Val(DORDEVO_OTH2.Text) & "  Where " & _
                " ID_Company=" & LoginTime.ID_Company

                cExecute.sqlStr = cmdsqlStr
                Call cExecute.cmdConnection()
                Call cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

        End If
        Return True
    End Function
    ''' <summary>
    ''' The handlers are attached at run time and only once, from Load. Calling this again would
    ''' attach each handler a second time, so every click would reload the grid twice.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler RadioButton1.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub

    ''' <summary>
    ''' Closing any start or end combo selects the matching radio button and then reloads the grid.
    ''' For other control names Ck stays 0, so no radio button changes, but the reload still runs.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo, Ck As Integer
        mcc = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                Ck = 1
            Case "mccE_Emp", "mccS_Emp"
                Ck = 2

        End Select
        If Ck = 1 Then
            rdb_Cm1.Checked = True
        ElseIf Ck = 2 Then
            rdb_IDEmp.Checked = True
        End If
        Call Load_DataOption()

    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' The radio buttons are tested in order, and a later checked one overwrites the fragment built
    ''' by an earlier one. If none is checked, sqlWherePerson stays Nothing, which &amp; joins as an
    ''' empty string, so no extra filter is added.
    ''' </summary>
    Sub Load_DataOption()
        Dim sqlWherePerson As String
        If rdb_All.Checked = True Then
            sqlWherePerson = ""
        End If
        If rdb_Cm1.Checked = True Then '' Group
            ' Exits before "Person" is cleared, so without a chosen grouping the grid keeps its
            ' current rows.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' IDs 7, 8 and 9 are the rows appended in Load_DataSelect for position, level and
                ' employee type. Any other ID names a PNM_Cmb table by number; for example, Value
                ' 3 gives "PNM_Cmb3.Cmb3Code". Replace doubles each quote, so the code A'1 becomes
                ' 'A''1' inside the literal. Every bound lookup table must expose a cmCode column
                ' for GetValue to read.
                Select Case mcc_SelectGroup.Value
                    Case 7 ''ตำแหน่ง
                        sqlWherePerson = " and (PNM_Position.PositionCode between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                    Case 8 ''ระดับพนักงาน
                        sqlWherePerson = " and (PNM_Level.LevelCode between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                    Case 9 'ประเภทพนักงาน
                        sqlWherePerson = " and (PNM_EmpType.EmpTypeCode  between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "

                    Case Else
                        ' When both combos show the same text, the code uses an equality test
                        ' instead of BETWEEN.
                        If Me.mccS_Cm1.Text = Me.mccE_Cm1.Text Then
                            sqlWherePerson = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "" & "'   ) "
                        Else
                            sqlWherePerson = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "" & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "" & "') "
                        End If
                End Select

            End If


        End If
        ' Uses the trimmed text of the employee combos, not their bound values, as the code range.
        If rdb_IDEmp.Checked = True Then
            sqlWherePerson = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        If RadioButton1.Checked = True Then
            sqlWherePerson = " and (PNT_Person.StartDate between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "') "

        End If
        ' The old rows are dropped so that GetDataset below fills "Person" with the current
        ' filter's result only.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Dim sqlOrderDisligen As String
        sqlOrderDisligen = ""
        ' The pay-type filter applies only when exactly one box is checked: CheckBox1 alone keeps
        ' TypeProcessSalary 'D', and CheckBox2 alone keeps 'M'. Both checked or neither checked
        ' adds no filter.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked Then
                sqlOrderDisligen = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked Then
                sqlOrderDisligen = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
        ' Every filter fragment begins with " and ", so LoginTime.L_Wh must end in a WHERE
        ' condition. The INNER JOIN to TAP_DataTime leaves out any employee who has no
        ' TAP_DataTime row, so the grid only ever shows rows that the UPDATE statements can reach.
        ' The selected column names are the keys that Button3, Button7 and both save routines use.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.ID_Diligent ,TAP_DataTime.SpDiligent_Elnozo  , TAP_DataTime.ElnoZo_Sp1  , TAP_DataTime.ElnoZo_Sp2  , TAP_DataTime.ElnoZo_Sp3  ,  TAP_DataTime.ElnoZo_Sp4  ,TAP_DataTime.GroBol_D1 ,   TAP_DataTime.GroBol_D2 ,PNT_Person.StartDate,PNT_Person.PassDate" & LoginTime.sqlForm & _
                "    INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID " & _
   "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
                " INNER JOIN  PNM_EmpType ON dbo.PNT_Person.EmpTypeID = dbo.PNM_EmpType.EmpTypeID  " & _
                LoginTime.L_Wh & "  " & sqlWherePerson & sqlOrderDisligen & "    Order by PNT_Person.PersonCode"

        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub

    ''' <summary>
    ''' Loads every lookup once per form: the diligence schemes, which are bound to the grid
    ''' drop-down and mccShift, the employee codes, CM1 to CM6, Position, PNM_Level and PNM_EmpType,
    ''' plus the grouping list. Only CM1 is bound here. mcc_SelectGroup_CloseUp later binds "CM"
    ''' &amp; Value by name, so these table names must stay CM1 to CM6.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("TAM_SetDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  * From TAM_SetDiligent " & _
                  "  Where id_company=" & LoginTime.ID_Company & "        order by  Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SetDiligent", False)
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "TAM_SetDiligent")
        mccShift.SetDataBinding(ds_Table, "TAM_SetDiligent")
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")


        'CM
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        'ตำแหน่ง
        Try
            ds_Table.Tables("Position").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh & " order by PNM_Position.PositionCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)


        Try
            ds_Table.Tables("PNM_Level").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlLevel & LoginTime.L_Wh & " order by  PNM_Level.LevelCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Level", False)

        Try
            ds_Table.Tables("PNM_EmpType").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' The columns are aliased to ID, cmCode, cmName and CmCode_Name, so this table has the
        ' same shape as the other grouping tables, and Load_DataOption can read cmCode from
        ' whichever table is bound.
        sqlStr = " SELECT DISTINCT PNM_EmpType.EmpTypeID as ID, PNM_EmpType.EmpTypeCode as cmCode, PNM_EmpType.EmpTypeNameT as cmName , PNM_EmpType.EmpTypeCode + ' ' +  PNM_EmpType.EmpTypeNameT as CmCode_Name   " & LoginTime.sqlForm & _
                "    INNER JOIN  PNM_EmpType ON dbo.PNT_Person.EmpTypeID = dbo.PNM_EmpType.EmpTypeID " & _
                LoginTime.L_Wh & " order by PNM_EmpType.EmpTypeCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)


        ' Three rows with IDs 7, 8 and 9 are appended to the master grouping list. Load_DataOption
        ' and mcc_SelectGroup_CloseUp test for these exact IDs, so the master list must not use
        ' them.
        LoadTableMaster.TAM_SelectGroup(ds_Table)

        Dim trow As DataRow

        trow = ds_Table.Tables("TAM_SelectGroup").NewRow
        trow("ID") = 7
        trow("P_Name") = TMsg.ตำแหน่ง
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(trow)

        trow = ds_Table.Tables("TAM_SelectGroup").NewRow
        trow("ID") = 8
        trow("P_Name") = TMsg.ระดับพนักงาน
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(trow)

        trow = ds_Table.Tables("TAM_SelectGroup").NewRow
        trow("ID") = 9
        trow("P_Name") = TMsg.ประเภทพนักงาน
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(trow)

        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not saveComRalrabex() Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' UpdateData commits the cell being edited into its DataRow, so that change counts as modified
    ''' before the save reads the row states.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gexPerson.UpdateData()
        If (LoginTime.TypeProcess = EmName_VB.P86_ALLALIO) And case_ = 1 Then
            Call SaveEditData2()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Call SaveEditData()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' Writes only GroBol_D1 for each modified row, inside one transaction that is committed after
    ''' the loop. AcceptChanges is not called, so the rows stay ModifiedCurrent, and another click
    ''' writes them again until the grid is reloaded.
    ''' </summary>
    Sub SaveEditData2()
        Dim i As Integer, X As DataView
        X = New DataView()
        Dim tRow As DataRow
        X = New DataView(ds_Table.Tables("Person"))
        ' Keeps only the rows edited since the load. For example, if 50 rows are loaded and 3 are
        ' edited, 3 UPDATE statements run.
        X.RowStateFilter = DataViewRowState.ModifiedCurrent
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For i = 0 To X.Count - 1
            cmdsqlStr = "Update TAP_DataTime set  GroBol_D1=?  " & _
                "Where PersonID=" & X(i)("Personid")

            cExecute.sqlStr = cmdsqlStr
            Call cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "F", Val(X(i)("GroBol_D1") & ""))

            cExecute.Transaction()
            Call cExecute.ExecuteNonQuery()
        Next
        cExecute.Commit()
    End Sub

    ''' <summary>
    ''' Writes all eight editable columns for each modified row. The parameters are added in the
    ''' same order as the ? placeholders, so their order must match the SET list. Val turns a blank
    ''' amount into 0.
    ''' </summary>
    Sub SaveEditData()
        Dim i As Integer, x1 As DataView, X As DataView
        Dim tRow As DataRow
        x1 = New DataView(ds_Table.Tables("TAM_SetDiligent"))
        X = New DataView()
        X = New DataView(ds_Table.Tables("Person"))
        X.RowStateFilter = DataViewRowState.ModifiedCurrent
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For i = 0 To X.Count - 1
            cmdsqlStr = "Update TAP_DataTime set ID_Diligent=? ,SpDiligent_Elnozo=?  , ElnoZo_Sp1 =?  , " & _
                "ElnoZo_Sp2 =? , ElnoZo_Sp3 =? ,GroBol_D1=?  ,GroBol_D2=?    , ElnoZo_Sp4 =?   " & _
                "Where PersonID=" & X(i)("Personid")
            cExecute.sqlStr = cmdsqlStr
            Call cExecute.cmdConnection()
            ' A blank or zero scheme ID is stored as NULL instead of 0.
            If Val(X(i)("ID_Diligent") & "") = 0 Then
                cExecute.sqlParameter_Value("@p1", "NM", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p1", "NM", Val(X(i)("ID_Diligent") & ""))
            End If

            cExecute.sqlParameter_Value("@p2", "F", Val(X(i)("SpDiligent_Elnozo") & ""))
            cExecute.sqlParameter_Value("@p3", "F", Val(X(i)("ElnoZo_Sp1") & ""))
            cExecute.sqlParameter_Value("@p4", "F", Val(X(i)("ElnoZo_Sp2") & ""))
            cExecute.sqlParameter_Value("@p5", "F", Val(X(i)("ElnoZo_Sp3") & ""))
            cExecute.sqlParameter_Value("@p6", "F", Val(X(i)("GroBol_D1") & ""))
            cExecute.sqlParameter_Value("@p7", "F", Val(X(i)("GroBol_D2") & ""))
            cExecute.sqlParameter_Value("@p8", "F", Val(X(i)("ElnoZo_Sp4") & ""))

            cExecute.Transaction()
            Call cExecute.ExecuteNonQuery()
            ' Logging sits in its own Try, so a logging failure does not stop the save loop. The
            ' new and original ID_Diligent values are each looked up in TAM_SetDiligent to get the
            ' scheme name. For example, a change from scheme 2 to scheme 5 logs the name of 2 as
            ' old and the name of 5 as new. If only amounts changed, both names are the same.
            Try
                New_DaTA = ""
                Old_DaTA = ""
                If Val(X(i)("ID_Diligent") & "") > 0 Then
                    x1.RowFilter = "ID_Diligent=" & Val(X(i)("ID_Diligent") & "") & ""
                    If x1.Count > 0 Then
                        New_DaTA = New_DaTA & x1(0)("diligent_Name") & ""
                    End If
                End If
                If Val(X(i).Row("ID_Diligent", DataRowVersion.Original) & "") > 0 Then
                    x1.RowFilter = "ID_Diligent=" & Val(X(i).Row("ID_Diligent", DataRowVersion.Original) & "") & ""
                    If x1.Count > 0 Then
                        Old_DaTA = Old_DaTA & x1(0)("diligent_Name") & ""
                    End If

                End If
                UpdateLogfile("กำหนดเบี้บขยัน", Old_DaTA, New_DaTA, X(i)("PersonCode") & "")

            Catch ex As Exception
            End Try

        Next
        cExecute.Commit()

    End Sub


    ''' <summary>
    ''' Stamps the chosen scheme onto every row in "Person", not only the selected rows. The changes
    ''' stay in memory until Button1 saves them.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If mccShift.Text = "" Then Exit Sub
        If System.Windows.Forms.MessageBox.Show(TMsg.คุณต้องการที่จะตั้งรหัสเบี้ยขยันใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim tRow As DataRow
        For Each tRow In ds_Table.Tables("Person").Rows
            tRow("ID_Diligent") = mccShift.Value
        Next
    End Sub

    ''' <summary>
    ''' Switching the grouping clears the range text and rebinds both range combos to the matching
    ''' lookup table, so codes from the previous grouping cannot feed the filter. The grid itself is
    ''' reloaded only when a range combo closes.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp

        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value = 7 Then ''ตำแหน่ง
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "Position")
            mccE_Cm1.SetDataBinding(ds_Table, "Position")
        ElseIf mcc_SelectGroup.Value = 8 Then ''ระดับพนักงาน
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "PNM_Level")
            mccE_Cm1.SetDataBinding(ds_Table, "PNM_Level")
        ElseIf mcc_SelectGroup.Value = 9 Then ' ประเภทพนักงาน
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "PNM_EmpType")
            mccE_Cm1.SetDataBinding(ds_Table, "PNM_EmpType")

        ElseIf mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
    ''' <summary>
    ''' Once true, SetEmp skips the rebind, so it happens at most once for each form instance.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' DoEvents lets pending window messages run before the two employee combos are bound again to
    ''' "Rdb_IDEmp".
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If

    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Call Load_DataOption()
    End Sub

    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' In the P86 layout with case_ = 1, the TextBox4 value goes into GroBol_D1 on every row.
    ''' Otherwise the option chosen in MultiColumnCombo1 selects the column, and every loaded row
    ''' gets the value. Val turns blank text into 0, so an empty box sets the column to 0.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim tRow As DataRow

        If LoginTime.TypeProcess = EmName_VB.P86_ALLALIO And case_ = 1 Then
            If System.Windows.Forms.MessageBox.Show("คุณต้องการใส่ ทักษะใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            For Each tRow In ds_Table.Tables("Person").Rows
                tRow("GroBol_D1") = Val(TextBox4.Text & "")
            Next
        Else
            If MultiColumnCombo1.Text = "" Then Exit Sub
            If System.Windows.Forms.MessageBox.Show("คุณต้องการใส่" & MultiColumnCombo1.Text & "ใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            For Each tRow In ds_Table.Tables("Person").Rows
                ' These option IDs must stay in step with Select_Case: 1 to Sp1, 2 to Sp2, 3 to
                ' Sp3, 4 to SpDiligent_Elnozo, 5 to GroBol_D1, 6 to GroBol_D2, and 7 to Sp4.
                If MultiColumnCombo1.Value = 1 Then
                    tRow("ElnoZo_Sp1") = Val(TextBox4.Text & "")
                End If
                If MultiColumnCombo1.Value = 2 Then
                    tRow("ElnoZo_Sp2") = Val(TextBox4.Text & "")
                End If
                If MultiColumnCombo1.Value = 3 Then
                    tRow("ElnoZo_Sp3") = Val(TextBox4.Text & "")
                End If
                If MultiColumnCombo1.Value = 4 Then
                    tRow("SpDiligent_Elnozo") = Val(TextBox4.Text & "")
                End If
                If MultiColumnCombo1.Value = 5 Then
                    tRow("GroBol_D1") = Val(TextBox4.Text & "")
                End If
                If MultiColumnCombo1.Value = 6 Then
                    tRow("GroBol_D2") = Val(TextBox4.Text & "")
                End If
                If MultiColumnCombo1.Value = 7 Then
                    tRow("ElnoZo_Sp4") = Val(TextBox4.Text & "")
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Choosing a start date switches the filter to the date range and reloads the grid at once.
    ''' </summary>
    Private Sub ccbStart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbStart.CloseUp
        RadioButton1.Checked = True
        Call Load_DataOption()
    End Sub

    Private Sub ccbEnd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.CloseUp
        RadioButton1.Checked = True
        Call Load_DataOption()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' These click handlers only select the grouping radio button. The reload waits for a combo's
    ''' CloseUp.
    ''' </summary>
    Private Sub mcc_SelectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.Click
        rdb_Cm1.Checked = True
    End Sub

    Private Sub mccS_Cm1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Cm1.Click
        rdb_Cm1.Checked = True
    End Sub

    Private Sub mccE_Cm1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Cm1.Click
        rdb_Cm1.Checked = True
    End Sub

End Class
