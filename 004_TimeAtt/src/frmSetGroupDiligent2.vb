' Lets a user choose a set of employees, view and edit their per-person diligence and allowance
' values from TAP_DataTime in the gexPerson grid, and write the changed rows back. On load,
' Load_DataSelect fills the lookup tables in ds_Table and setOptinClick wires the filter controls.
' LoginTime.TypeProcess and case_ then decide which grid columns and bulk-fill controls show, and
' Select_Case builds the MultiColumnCombo1 list from the final ShowLabel values. Every filter
' change reruns Load_DataOption, which rebuilds the Person table. Button3 and Button7 write one
' value into every loaded row, Button1 saves only modified rows in one transaction, and Button2
' may save the overtime thresholds before closing.
Imports System.Data
Imports Janus.Windows.GridEX
Public Class frmSetGroupDiligent2
    ''' <summary>
    ''' Holds every query result the form uses (lookups, Person, Selnovia) and is bound to the grid
    ''' and combos, so clearing one of its tables also empties whatever control shows it.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Kept apart from ds_Table and holds only the Select_Case table, which the form adds once
    ''' during load.
    ''' </summary>
    Dim ds_TableL As New DataSet
    ''' <summary>
    ''' Used for the lookup tables and the Selnovia read.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Used only for the Person table in Load_DataOption.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Starts False on load; SetEmp sets it True after the first rebinding, so the employee combos
    ''' are rebound at most once per form instance.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Indexes 1 to 7 each name one bulk-fill target, and index 0 and 8 are not read. An empty
    ''' entry leaves that target out of MultiColumnCombo1.
    ''' </summary>
    Dim ShowLabel(8) As String
    ''' <summary>
    ''' Public so the caller can set it before the form loads. Together with P86_ALLALIO or
    ''' P135_Selnovia, the value 1 selects a different layout, a different Button7 path, and a
    ''' different save routine.
    ''' </summary>
    Public case_ As Integer = 0
    ''' <summary>
    ''' Builds the list for MultiColumnCombo1 from ShowLabel. Entry n appears only if ShowLabel(n)
    ''' is non-empty, and its ID n picks the column Button7_Click fills: 1 ElnoZo_Sp1, 2
    ''' ElnoZo_Sp2, 3 ElnoZo_Sp3, 4 SpDiligent_Elnozo, 5 GroBol_D1, 6 GroBol_D2, 7
    ''' ElnoZo_Sp4. A DataSet rejects a second table named Select_Case, so this runs once per
    ''' dataset.
    ''' </summary>
    Public Function Select_Case(ByVal ds_Table1 As DataSet) As DataSet
        Dim R_Main As DataRow
        Dim dtb_ As New DataTable
        dtb_.TableName = "Select_Case"
        dtb_.Columns.Add(New DataColumn("ID", GetType(Integer)))
        dtb_.Columns.Add(New DataColumn("P_Name", GetType(String)))
        ds_Table1.Tables.Add(dtb_)
        Try
            ds_Table1.Tables("Select_Case").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' For TypeProcess 29, ShowLabel(1) is "Subsidy Allowance". If no other block fills a slot,
        ' the list holds one row, ID 1, and Button7 then writes ElnoZo_Sp1.
        If ShowLabel(1) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 1
            R_Main.Item("P_Name") = ShowLabel(1)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        If ShowLabel(2) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 2
            R_Main.Item("P_Name") = ShowLabel(2)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        If ShowLabel(3) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 3
            R_Main.Item("P_Name") = ShowLabel(3)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        If ShowLabel(4) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 4
            R_Main.Item("P_Name") = ShowLabel(4)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        If ShowLabel(5) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 5
            R_Main.Item("P_Name") = ShowLabel(5)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        If ShowLabel(6) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 6
            R_Main.Item("P_Name") = ShowLabel(6)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        If ShowLabel(7) <> "" Then
            R_Main = ds_Table1.Tables("Select_Case").NewRow
            R_Main.Item("ID") = 7
            R_Main.Item("P_Name") = ShowLabel(7)
            ds_Table1.Tables("Select_Case").Rows.Add(R_Main)
        End If
        Return ds_Table1
    End Function
    ''' <summary>
    ''' Captions change only when Lang is "E"; otherwise the designer captions stay.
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


            ' The captions above are read after LoadLabel("G") and those below after
            ' LoadLabel(Me.Name), so each line must stay in its own group.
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
    ''' Steps run in order. Captions load first and ShowLabel is emptied. The lookups are bound and
    ''' handlers are attached. The TypeProcess blocks then set columns and labels, and the combo
    ''' list is built last from what they set.
    ''' </summary>
    Private Sub frmSetGroupDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadLang()
        ccbStart.Value = Now
        ccbEnd.Value = Now
        ShowLabel(1) = ""
        ShowLabel(2) = ""
        ShowLabel(3) = ""
        ShowLabel(4) = ""
        ShowLabel(5) = ""
        ShowLabel(6) = ""
        ShowLabel(7) = ""
        Load_DataSelect()
        ' Runs once per load. A second call would attach each handler again, and every click would
        ' then reload the Person table twice.
        setOptinClick()
        ' The blocks below run in order, and later ones override earlier ones. For TypeProcess 40,
        ' ElnoZo_Sp1 and Sp2 are first hidden by the "not 23" block and then shown again.
        If LoginTime.TypeProcess <> 23 And LoginTime.TypeProcess <> 35 Then
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Visible = False
        End If
        ' The first block skips 35, so SpDiligent_Elnozo stays visible here. Slot 4 makes Button7
        ' fill that column.
        If LoginTime.TypeProcess = 35 Then
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Caption = "ค่าครองชีพ"
            ShowLabel(4) = "ค่าครองชีพ"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        ' For 23, slots 1, 2 and 4 are filled, so Button7 can target ElnoZo_Sp1, ElnoZo_Sp2 or
        ' SpDiligent_Elnozo.
        If LoginTime.TypeProcess <> 23 Then
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = False
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Visible = False
        Else
            ShowLabel(4) = "เงินเพิ่มพิเศษ Northwind"
            ShowLabel(1) = "ค่าซักผ้า"
            ShowLabel(2) = "เบี้ขยันวันหยุด"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        ' All seven slots are filled here, so every Button7 target is offered. mccShift and
        ' Button3 are hidden, so ID_Diligent cannot be set in bulk, and grid column 3 is hidden by
        ' its index.
        If LoginTime.TypeProcess = 40 Then
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Caption = "เงินเบี้ยขยัน"
            ShowLabel(4) = "เงินเบี้ยขยัน"
            ShowLabel(3) = "ค่ากะดึก"
            ShowLabel(2) = "ค่าเดินทางเหมา"
            ShowLabel(6) = "หักค่าเดินทางเหมา/วัน"
            ShowLabel(7) = "ค่าวิชาชีพ"
            ShowLabel(1) = "ค่าอาหารเหมา"
            ShowLabel(5) = "หักค่าอาหารเหมา/วัน"
            mccShift.Visible = False
            Button3.Visible = False
            gexPerson.Tables(0).Columns("SpDiligent_Elnozo").Visible = True
            gexPerson.Tables(0).Columns(3).Visible = False
            Label1.Visible = False
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = "ค่าอาหารเหมา"
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp2").Caption = "ค่าเดินทางเหมา"
            gexPerson.Tables(0).Columns("ElnoZo_Sp3").Visible = True
            gexPerson.Tables(0).Columns("GroBol_D1").Visible = True
            gexPerson.Tables(0).Columns("GroBol_D2").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp4").Visible = True
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        If LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
            ShowLabel(1) = "เงินค่าคุณภาพงาน"
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = "เงินค่าคุณภาพงาน"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If
        If LoginTime.TypeProcess = 29 Then
            ShowLabel(1) = "Subsidy Allowance"
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Visible = True
            gexPerson.Tables(0).Columns("ElnoZo_Sp1").Caption = "Subsidy Allowance"
            Button7.Visible = True
            TextBox4.Visible = True
            MultiColumnCombo1.Visible = True
        End If

        ' In this layout only GroBol_D1 is edited, and Button7 writes it directly without
        ' MultiColumnCombo1. Positions follow the form width: at width 800, Label1 sits at 580,
        ' TextBox4 at 690 and Button7 at 760.
        If LoginTime.TypeProcess = EmName_VB.P86_ALLALIO And case_ = 1 Then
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
        ' This layout shows the three overtime-threshold boxes and loads their stored values.
        ' saveComRalrabex writes them back when the form is closed with Button2, not when Button1
        ' saves.
        If LoginTime.TypeProcess = EmName_VB.P135_Selnovia And case_ = 1 Then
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
            LoadComRalrabex()
        End If
        ' Must come after every TypeProcess block so the list matches the final ShowLabel values.
        ' The binding then lets Button7 read the chosen ID from MultiColumnCombo1.Value.
        ds_TableL = Select_Case(ds_TableL)
        MultiColumnCombo1.SetDataBinding(ds_TableL, "Select_Case")

    End Sub
    ''' <summary>
    ''' Reads the three threshold columns from the logged-in company's row into the text boxes. When
    ''' no row matches, the boxes keep their current text.
    ''' </summary>
    Public Sub LoadComRalrabex()
        Try
            ' The Try absorbs the error on the first call, before Selnovia exists.
            ds_Table.Tables("Selnovia").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT DORDEVO_OTN1,DORDEVO_OTH1,DORDEVO_OTH2 From TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Selnovia", False)
        If ds_Table.Tables("Selnovia").Rows.Count > 0 Then
            ' Appending "" turns a DBNull column into an empty string, and Val then gives 0, so a
            ' null value shows as 0.
            DORDEVO_OTN1.Text = Val(ds_Table.Tables("Selnovia").Rows(0).Item("DORDEVO_OTN1") & "")
            DORDEVO_OTH1.Text = Val(ds_Table.Tables("Selnovia").Rows(0).Item("DORDEVO_OTH1") & "")
            DORDEVO_OTH2.Text = Val(ds_Table.Tables("Selnovia").Rows(0).Item("DORDEVO_OTH2") & "")
        End If
    End Sub
    Public Function saveComRalrabex() As Boolean
        ' This runs for TypeProcess 135 with case_ 1 only. ID_Company limits the update to the logged-in
        ' company's row. A failed update is shown and returns False.
        If LoginTime.TypeProcess = EmName_VB.P135_Selnovia And case_ = 1 Then
            Try
                cExecute = New connExecute("")
                ' Val keeps the leading number of the text: "12abc" is written as 12 and an empty
                ' box as 0. The values go into the statement as numbers.
                cmdsqlStr = " Update  TAM_SETUPCompany set DORDEVO_OTN1=" & Val(DORDEVO_OTN1.Text) & ",DORDEVO_OTH1=" & Val(DORDEVO_OTH1.Text) & ",DORDEVO_OTH2=" & Val(DORDEVO_OTH2.Text) & "  Where  ID_Company=" & LoginTime.ID_Company
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End If
        ' Every other layout returns True without touching the database, so Button2 closes those
        ' forms directly.
        Return True
    End Function
    ''' <summary>
    ''' The five radio buttons share rdb_Click and the four range combos share mcc_CloseUp, so each
    ''' of these controls reloads the Person table.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler RadioButton1.Click, AddressOf rdb_Click
        AddHandler RadioButton2.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' The sender is cast to MultiColumnCombo, which holds for the four combos setOptinClick wires.
    ''' The matching radio is checked before Load_DataOption runs, so the reload uses the range just
    ''' picked.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mccTemp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mccTemp = sender
        Select Case mccTemp.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value stays inside its quoted SQL literal: O'Neil becomes
    ''' O''Neil. Appending "" turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object) As String
        Return Replace(CStr(value & ""), "'", "''")
    End Function
    ''' <summary>
    ''' Rebuilds the Person table from the checked filter option and the salary-type boxes. Each
    ''' option block assigns O_Where, so if more than one is checked, the last matching block wins.
    ''' If none is checked, O_Where stays Nothing, which concatenates as empty, so no extra filter
    ''' is applied.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim ckTypeemp As String
        Dim ckPosition As String
        Dim ckEmpType As String
        Dim ckPartment As String
        Dim O_Select As String
        Dim Dilige As String

        Dim O_Where As String
        If rdb_All.Checked = True Then
            O_Where = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen, the sub leaves without reloading, and the grid keeps its
            ' current rows.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                Select Case mcc_SelectGroup.Value
                    ' IDs 7 to 9 are the rows Load_DataSelect appends to TAM_SelectGroup. Each
                    ' must match the table mcc_SelectGroup_CloseUp binds for that ID.
                    Case 7
                        O_Where = " and (PNM_Position.PositionCode between '" & SqlQuote(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlQuote(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 8
                        O_Where = " and (PNM_Level.LevelCode between '" & SqlQuote(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlQuote(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 9
                        O_Where = " and (PNM_EmpType.EmpTypeCode  between '" & SqlQuote(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlQuote(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "

                    ' Any other ID n names the table PNM_Cmb<n>: ID 3 gives PNM_Cmb3.Cmb3Code.
                    ' When both range texts are equal, an equality test is used instead of
                    ' between.
                    Case Else
                        If mccS_Cm1.Text = mccE_Cm1.Text Then
                            O_Where = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & SqlQuote(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "'   ) "
                        Else
                            O_Where = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & SqlQuote(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "' and '" & SqlQuote(mccE_Cm1.DropDownList.GetValue("cmCode")) & "" & "') "
                        End If
                End Select

            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' The codes are compared as text, so between follows string order: "10" sorts before
            ' "9".
            O_Where = " and (PNT_Person.PersonCode between '" & SqlQuote(Trim(mccS_Emp.Text & "")) & "' and '" & SqlQuote(Trim(mccE_Emp.Text & "")) & "') "
        End If
        If RadioButton1.Checked = True Then
            O_Where = " and (PNT_Person.StartDate between '" & ConvertDate(ccbStart.Value) & "' and '" & ConvertDate(ccbEnd.Value) & "') "
        End If
        ' Up to three equality tests are joined with AND, and an empty combo adds none. With all
        ' three empty, no filter is applied.
        If RadioButton2.Checked = True Then
            O_Where = ""
            If MultiColumnCombo2.Text <> "" Then
                O_Where = " and (PNM_Cmb4.Cmb4Code    =  '" & SqlQuote(MultiColumnCombo2.DropDownList.GetValue("cmCode")) & "" & "' ) "
            End If
            If MultiColumnCombo3.Text <> "" Then
                O_Where = O_Where & " and (PNM_Cmb2.Cmb2Code    =  '" & SqlQuote(MultiColumnCombo3.DropDownList.GetValue("cmCode")) & "" & "' ) "
            End If

            If MultiColumnCombo4.Text <> "" Then
                O_Where = O_Where & " and (PNM_Position.PositionCode   =  '" & SqlQuote(MultiColumnCombo4.DropDownList.GetValue("cmCode")) & "" & "' ) "
            End If
        End If


        ' The Try covers the first call, before the Person table exists.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ckTypeemp = ""
        ' The salary-type filter applies only when exactly one box is checked; with both checked
        ' or neither, all types stay.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                ckTypeemp = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                ckTypeemp = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
        ' The select list must carry every field SaveEditData reads. The inner join with
        ' TAP_DataTime means a person without a TAP_DataTime row never appears in the grid.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.ID_Diligent ,TAP_DataTime.SpDiligent_Elnozo  , TAP_DataTime.ElnoZo_Sp1  , TAP_DataTime.ElnoZo_Sp2  , TAP_DataTime.ElnoZo_Sp3  ,  TAP_DataTime.ElnoZo_Sp4  ,TAP_DataTime.GroBol_D1 ,   TAP_DataTime.GroBol_D2 ,PNT_Person.StartDate,PNT_Person.PassDate" & LoginTime.sqlForm & _
        "    INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID   INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID   INNER JOIN  PNM_EmpType ON dbo.PNT_Person.EmpTypeID = dbo.PNM_EmpType.EmpTypeID  " & LoginTime.L_Wh & _
        "  " & O_Where & ckTypeemp & "    Order by PNT_Person.PersonCode"

        da_.GetDataset(ds_Table, sqlStr, "Person", False)


        ' The rows were cleared above, so any edits not yet saved with Button1 are gone after a
        ' filter change.
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub

    ''' <summary>
    ''' Each lookup follows the same steps: clear the table, fill it again under LoginTime.L_Wh,
    ''' then bind it. CM2 through CM6 are bound later, by mcc_SelectGroup_CloseUp or the
    ''' RadioButton2 combos.
    ''' </summary>
    Public Sub Load_DataSelect()
        Dim R_Main As DataRow
        Try
            ds_Table.Tables("TAM_SetDiligent").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  * From TAM_SetDiligent   Where id_company=" & LoginTime.ID_Company & "        order by  Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SetDiligent", False)
        ' The same TAM_SetDiligent table feeds the grid's first drop-down and mccShift, so Button3
        ' offers the same choices the grid shows.
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "TAM_SetDiligent")
        mccShift.SetDataBinding(ds_Table, "TAM_SetDiligent")

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        Try
            ds_Table.Tables("Position").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh & " order by PNM_Position.PositionCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)
        Try
            ds_Table.Tables("PNM_Level").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlLevel & LoginTime.L_Wh & " order by  PNM_Level.LevelCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Level", False)

        Try
            ds_Table.Tables("PNM_EmpType").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The aliases ID, cmCode, cmName and CmCode_Name follow the shape of the other lookup
        ' tables. This lets the range combos rebind to this table and lets Load_DataOption read
        ' cmCode from it.
        sqlStr = " SELECT DISTINCT PNM_EmpType.EmpTypeID as ID, PNM_EmpType.EmpTypeCode as cmCode, PNM_EmpType.EmpTypeNameT as cmName , PNM_EmpType.EmpTypeCode + ' ' +  PNM_EmpType.EmpTypeNameT as CmCode_Name   " & LoginTime.sqlForm & _
                 "    INNER JOIN  PNM_EmpType ON dbo.PNT_Person.EmpTypeID = dbo.PNM_EmpType.EmpTypeID " & LoginTime.L_Wh & _
                  " order by PNM_EmpType.EmpTypeCode "

        da_Table.GetDataset(ds_Table, sqlStr, "PNM_EmpType", False)
        ' LoadTableMaster.TAM_SelectGroup builds the base group rows, and IDs 7, 8 and 9 are
        ' appended after it. Load_DataOption and mcc_SelectGroup_CloseUp both branch on these IDs.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        R_Main = ds_Table.Tables("TAM_SelectGroup").NewRow
        R_Main.Item("ID") = 7
        R_Main.Item("P_Name") = TMsg.ตำแหน่ง
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(R_Main)

        R_Main = ds_Table.Tables("TAM_SelectGroup").NewRow
        R_Main.Item("ID") = 8
        R_Main.Item("P_Name") = TMsg.ระดับพนักงาน
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(R_Main)

        R_Main = ds_Table.Tables("TAM_SelectGroup").NewRow
        R_Main.Item("ID") = 9
        R_Main.Item("P_Name") = TMsg.ประเภทพนักงาน
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(R_Main)

        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        MultiColumnCombo2.SetDataBinding(ds_Table, "CM4")
        MultiColumnCombo3.SetDataBinding(ds_Table, "CM2")
        MultiColumnCombo4.SetDataBinding(ds_Table, "Position")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A failed threshold save keeps the form open so the values can be corrected.
        If Not saveComRalrabex() Then Exit Sub
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Commits the grid's pending cell edit into the DataTable first. Otherwise the last edited
        ' cell would not count as modified and would not be saved.
        gexPerson.UpdateData()
        If LoginTime.TypeProcess = EmName_VB.P86_ALLALIO And case_ = 1 Then
            SaveEditData2()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            SaveEditData()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    ''' <summary>
    ''' Writes only GroBol_D1. The ModifiedCurrent filter skips unchanged rows, and all updates
    ''' share one transaction that is committed after the loop.
    ''' </summary>
    Public Sub SaveEditData2()
        Dim R_Tam As DataRow
        Dim dv_Tam As New DataView
        dv_Tam = New DataView(ds_Table.Tables("Person"))
        dv_Tam.RowStateFilter = DataViewRowState.ModifiedCurrent
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For I As Integer = 0 To dv_Tam.Count - 1
            ' PersonID comes from the loaded row and is placed in the text; the new value goes
            ' through the single ? parameter.
            cmdsqlStr = "Update TAP_DataTime set  GroBol_D1=?  Where PersonID=" & dv_Tam.Item(I).Item("Personid")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "F", Val(dv_Tam.Item(I).Item("GroBol_D1") & ""))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
        Next
        cExecute.Commit()
    End Sub
    ''' <summary>
    ''' Saves every edited row to TAP_DataTime in one transaction committed after the loop.
    ''' ModifiedCurrent limits this to rows changed in the grid or by Button3 and Button7.
    ''' </summary>
    Public Sub SaveEditData()
        Dim R_Tam As DataRow
        Dim dv_Tam As New DataView
        dv_Tam = New DataView(ds_Table.Tables("Person"))
        dv_Tam.RowStateFilter = DataViewRowState.ModifiedCurrent
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For I As Integer = 0 To dv_Tam.Count - 1
            ' The ? markers are filled in the order of the sqlParameter_Value calls below, so
            ' those calls must follow this SET list: ID_Diligent, SpDiligent_Elnozo,
            ' ElnoZo_Sp1, Sp2, Sp3, GroBol_D1, GroBol_D2, ElnoZo_Sp4.
            cmdsqlStr = "Update TAP_DataTime set ID_Diligent=? ,SpDiligent_Elnozo=?  , ElnoZo_Sp1 =?  , ElnoZo_Sp2 =? , ElnoZo_Sp3 =? ,GroBol_D1=?  ,GroBol_D2=?    , ElnoZo_Sp4 =?   Where PersonID=" & dv_Tam.Item(I).Item("Personid")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' An ID_Diligent of 0 or empty is stored as NULL, so a row with no diligence pick
            ' writes NULL. An empty amount field below writes 0.
            If Val(dv_Tam.Item(I).Item("ID_Diligent") & "") = 0 Then
                cExecute.sqlParameter_Value("@p1", "NM", DBNull.Value)
            Else
                cExecute.sqlParameter_Value("@p1", "NM", Val(dv_Tam.Item(I).Item("ID_Diligent") & ""))
            End If
            cExecute.sqlParameter_Value("@p2", "F", Val(dv_Tam.Item(I).Item("SpDiligent_Elnozo") & ""))
            cExecute.sqlParameter_Value("@p3", "F", Val(dv_Tam.Item(I).Item("ElnoZo_Sp1") & ""))
            cExecute.sqlParameter_Value("@p4", "F", Val(dv_Tam.Item(I).Item("ElnoZo_Sp2") & ""))
            cExecute.sqlParameter_Value("@p5", "F", Val(dv_Tam.Item(I).Item("ElnoZo_Sp3") & ""))
            cExecute.sqlParameter_Value("@p6", "F", Val(dv_Tam.Item(I).Item("GroBol_D1") & ""))
            cExecute.sqlParameter_Value("@p7", "F", Val(dv_Tam.Item(I).Item("GroBol_D2") & ""))
            cExecute.sqlParameter_Value("@p8", "F", Val(dv_Tam.Item(I).Item("ElnoZo_Sp4") & ""))

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
        Next
        cExecute.Commit()
    End Sub
    ''' <summary>
    ''' Does nothing when no diligence set is picked or the user answers No.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If mccShift.Text = "" Then
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องการที่จะตั้งรหัสเบี้ยขยันใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
            Exit Sub
        End If
        Dim R_Tam As DataRow
        ' Every row in the Person table is set, and each becomes modified so Button1 saves it.
        For Each R_Tam In ds_Table.Tables("Person").Rows
            R_Tam.Item("ID_Diligent") = mccShift.Value
        Next
    End Sub

    ''' <summary>
    ''' Clears both range texts before rebinding, so a code picked under another group is not
    ''' reused. For IDs other than 7 to 9, the table name is built from the ID: ID 3 binds CM3, so
    ''' only IDs 1 to 6 have a table.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value = 7 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "Position")
            mccE_Cm1.SetDataBinding(ds_Table, "Position")
        ElseIf mcc_SelectGroup.Value = 8 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "PNM_Level")
            mccE_Cm1.SetDataBinding(ds_Table, "PNM_Level")
        ElseIf mcc_SelectGroup.Value = 9 Then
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
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Application.DoEvents lets pending UI messages run before the rebinding. ckcomboEmp limits
    ''' the rebinding to the first call.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        Load_DataOption()
    End Sub

    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Copies the number in TextBox4 into one column of every loaded row. The rows change only in
    ''' memory until Button1 saves them.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim R_Tam As DataRow
        ' In this layout, GroBol_D1 is written without looking at MultiColumnCombo1, and the sub
        ' leaves afterwards.
        If LoginTime.TypeProcess = EmName_VB.P86_ALLALIO And case_ = 1 Then
            If MessageBox.Show("คุณต้องการใส่ ทักษะใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Exit Sub
            End If
            For Each R_Tam In ds_Table.Tables("Person").Rows
                R_Tam.Item("GroBol_D1") = Val(TextBox4.Text & "")
            Next
            Exit Sub

        End If

        If MultiColumnCombo1.Text = "" Then Exit Sub
        If MessageBox.Show("คุณต้องการใส่" & MultiColumnCombo1.Text + "ใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
            Exit Sub
        End If

        ' MultiColumnCombo1.Value is the ShowLabel index Select_Case stored. For TypeProcess 40,
        ' choosing ID 4 with "150.5" in TextBox4 sets SpDiligent_Elnozo to 150.5 in each row.
        For Each R_Tam In ds_Table.Tables("Person").Rows
            If MultiColumnCombo1.Value = 1 Then
                R_Tam.Item("ElnoZo_Sp1") = Val(TextBox4.Text & "")
            End If
            If MultiColumnCombo1.Value = 2 Then
                R_Tam.Item("ElnoZo_Sp2") = Val(TextBox4.Text & "")
            End If
            If MultiColumnCombo1.Value = 3 Then
                R_Tam.Item("ElnoZo_Sp3") = Val(TextBox4.Text & "")
            End If
            If MultiColumnCombo1.Value = 4 Then
                R_Tam.Item("SpDiligent_Elnozo") = Val(TextBox4.Text & "")
            End If
            If MultiColumnCombo1.Value = 5 Then
                R_Tam.Item("GroBol_D1") = Val(TextBox4.Text & "")
            End If
            If MultiColumnCombo1.Value = 6 Then
                R_Tam.Item("GroBol_D2") = Val(TextBox4.Text & "")
            End If
            If MultiColumnCombo1.Value = 7 Then
                R_Tam.Item("ElnoZo_Sp4") = Val(TextBox4.Text & "")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Picking a date switches to the hire-date filter and reloads at once, and the same holds for
    ''' ccbEnd below.
    ''' </summary>
    Private Sub ccbStart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbStart.CloseUp
        RadioButton1.Checked = True
        Load_DataOption()
    End Sub

    Private Sub ccbEnd_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbEnd.CloseUp
        RadioButton1.Checked = True
        Load_DataOption()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Only selects the group filter; the reload waits for a CloseUp on one of the range combos.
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

    ''' <summary>
    ''' Picking from MultiColumnCombo2, MultiColumnCombo3 or MultiColumnCombo4 switches to the
    ''' combined filter and reloads.
    ''' </summary>
    Private Sub MultiColumnCombo2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiColumnCombo2.CloseUp
        RadioButton2.Checked = True
        Load_DataOption()
    End Sub

    Private Sub MultiColumnCombo3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiColumnCombo3.Click

    End Sub

    Private Sub MultiColumnCombo3_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiColumnCombo3.CloseUp
        RadioButton2.Checked = True
        Load_DataOption()
    End Sub

    Private Sub MultiColumnCombo4_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiColumnCombo4.CloseUp
        RadioButton2.Checked = True
        Load_DataOption()
    End Sub


End Class
