' A Windows form for viewing, adding and soft-deleting one employee's special overtime records in
' TAP_OTSpecial. An employee is chosen by typing a code and pressing Enter (Load_Emp) or through
' the search dialog (_Find). Either path sets IDEmp and the name box, then calls LoadOT to refill
' and rebind the grid. Button1 inserts one row per day of the chosen date range, skipping days
' that already have a row for the selected shift order, and logs each day. Button2 marks a grid
' record deleted. All tables live in the shared ds_Table, so each refill updates whatever is bound
' to it.
Imports Janus.Windows.GridEX


Public Class frmOTbyUsersp
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds every table the form uses: AN123_OT, TAM_JobOT, Person, TAP_OTSpecial and ckOT. The
    ''' grid, its dropdowns and mcc_Job bind to these tables by name.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Used only by LoadOT. Lookups, person queries and duplicate checks go through da_Table.
    ''' </summary>
    Dim da_OT As New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' A value of 0 means no employee is selected. Load_Emp and _Find set it, and Button1 and
    ''' LoadOT read it.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Filled by splitting the name box on spaces. Element 0 is the person value passed to
    ''' UpdateLogfile.
    ''' </summary>
    Dim tmpPersonCode() As String

    ''' <summary>
    ''' Runs only when Lang is "E". It replaces captions with labels looked up by form name and
    ''' index, and reuses indexes 3–6 and 9 for both the labels and grid columns 7–10 and 12.
    ''' Otherwise the designer text stays.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            gexTime.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label8.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label9.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label10.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label11.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 9)

            gexTime.Tables(0).Columns(7).Caption = LoginTime.Ck_Label(Me.Name, 3)
            gexTime.Tables(0).Columns(8).Caption = LoginTime.Ck_Label(Me.Name, 4)
            gexTime.Tables(0).Columns(9).Caption = LoginTime.Ck_Label(Me.Name, 5)
            gexTime.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Me.Name, 6)
            gexTime.Tables(0).Columns(12).Caption = LoginTime.Ck_Label(Me.Name, 9)

            Button1.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 8)
            Me.Text = LoginTime.Ck_Label(Me.Name, 10)
            RadioButton1.Text = LoginTime.Ck_Label(Me.Name, 11)
            RadioButton2.Text = LoginTime.Ck_Label(Me.Name, 12)
            ' These two captions are fixed English text, not taken from the label table.
            gexTime.Tables(0).Columns("Column11").Caption = "Status"
            Label13.Text = "Display"

        End If

    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' LoadLang runs first. The OT captions below then set grid columns 2–6, which LoadLang does
    ''' not touch.
    ''' </summary>
    Private Sub frmOTbyUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        If LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            ' The "###:##" mask allows three-digit hours in the OT fields when TypeProcess equals
            ' P15_CYTATRA.
            mkeOT1.Mask = "###:##"
            mkeOT2.Mask = "###:##"
            mkeOT3.Mask = "###:##"
            mkeOT4.Mask = "###:##"
            mkeOT5.Mask = "###:##"
        End If
        ' Each label and its matching grid column get the same message prefix plus an OT name from
        ' LoginTime. OT field n and grid column n+1 therefore carry the same caption.
        Label3.Text = TMsg.โอที & " " & LoginTime.OT1
        Label4.Text = TMsg.โอที & " " & LoginTime.OT2
        Label5.Text = TMsg.โอที & " " & LoginTime.OT3
        Label2.Text = TMsg.โอที & " " & LoginTime.OT4
        Label7.Text = TMsg.โอที & " " & LoginTime.OT5
        gexTime.RootTable.Columns(2).Caption = TMsg.โอที & " " & LoginTime.OT1
        gexTime.RootTable.Columns(3).Caption = TMsg.โอที & " " & LoginTime.OT2
        gexTime.RootTable.Columns(4).Caption = TMsg.โอที & " " & LoginTime.OT3
        gexTime.RootTable.Columns(5).Caption = TMsg.โอที & " " & LoginTime.OT4
        gexTime.RootTable.Columns(6).Caption = TMsg.โอที & " " & LoginTime.OT5

        ' Permission checks apply only when Type_OpenMenu is 1; otherwise the buttons keep their
        ' designer state.
        If LoginTime.Type_OpenMenu = 1 Then
            Button1.Enabled = LoginTime.Ck_MENU_VADE("111", "A")
            Button2.Enabled = LoginTime.Ck_MENU_VADE("111", "D")
        End If


        ' The lookup tables are loaded before any employee is picked. Dropdown 0 shows AN123_OT,
        ' while dropdown 1 and mcc_Job share TAM_JobOT.
        ds_Table = LoadTableMaster.AN123_OT(ds_Table)
        CType(gexTime.DropDowns(0), GridEXDropDown).SetDataBinding(ds_Table, "AN123_OT")


        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
        mcc_Job.SetDataBinding(ds_Table, "TAM_JobOT")
        CType(gexTime.DropDowns(1), GridEXDropDown).SetDataBinding(ds_Table, "TAM_JobOT")

        ' When the value is 3, the special amount field, the shift-order radio buttons and Column9
        ' are hidden. The save still uses whichever radio button is checked.
        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Label11.Visible = False
            txt_special.Visible = False
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            gexTime.RootTable.Columns("Column9").Visible = False

        End If

        ' The job selector and its edit button are shown only when TypeProcess is 267. Elsewhere
        ' mcc_Job stays hidden, and Button1 saves its value only when its text is non-empty.
        If LoginTime.TypeProcess = 267 Then
            Label15.Visible = True
            mcc_Job.Visible = True
            Button5.Visible = True
            gexTime.RootTable.Columns("ID_JobOT").Visible = True

        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Fshift As New frmShifttemplate
        Fshift._Case = "3"
        Fshift.ShowDialog()
        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
    End Sub
    ''' <summary>
    ''' Clears old rows first; the Try absorbs the error on the first call, before the table exists.
    ''' It then selects IDEmp's non-deleted rows, newest date first. ComboBox1 limits the row count:
    ''' "10" gives TOP 10, while empty or non-numeric text gives Val 0, which returns all rows.
    ''' </summary>
    Sub LoadOT()

        Try
            ds_Table.Tables("TAP_OTSpecial").Clear()

        Catch ex As Exception

        End Try
        Dim Topday As Integer
        If Not ComboBox1.Text = "" Then
            Topday = Val(ComboBox1.Text & "")
        End If
        If Topday = 0 Then
            sqlStr = "Select  TAP_OTSpecial.* From TAP_OTSpecial Where " & _
             "  TAP_OTSpecial.PersonID=" & IDEmp & "  and TAP_OTSpecial.StatusDel=0 " & _
            " Order by TAP_OTSpecial.Date_OTSpecial Desc "
        Else
            sqlStr = "Select top " & Topday & " TAP_OTSpecial.* From TAP_OTSpecial Where " & _
             "  TAP_OTSpecial.PersonID=" & IDEmp & "  and TAP_OTSpecial.StatusDel=0 " & _
            " Order by TAP_OTSpecial.Date_OTSpecial Desc "
        End If
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_OTSpecial", False)
        ' Rebinding after each fill keeps the grid on the refreshed table.
        gexTime.SetDataBinding(ds_Table, "TAP_OTSpecial")
    End Sub
    ''' <summary>
    ''' Looks the person up by code with quotes doubled, so O'Neil becomes O''Neil. The appended
    ''' condition begins with "and", so the shared person query text must already open a WHERE
    ''' clause.
    ''' </summary>
    Sub Load_Emp(ByVal Code_ As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            ' An unknown code resets IDEmp to 0. LoadOT then queries PersonID=0, and a save writes
            ' nothing.
            IDEmp = 0
            TextBox1.Text = ""
        End If
        ' Runs on both branches, so the grid always shows the current IDEmp's records.
        LoadOT()

    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Key code 13 is Enter.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub

    ''' <summary>
    ''' Drives frmProcessDay without showing it. It sets the date range, selects by-employee mode
    ''' with the same start and end employee text, sets ckShowMsg to 1, runs Process_ and disposes
    ''' the form.
    ''' </summary>
    Sub CalProcess(ByVal d1 As Date, ByVal d2 As Date, ByVal IDT As String)
        Dim FrmCal As New frmProcessDay
        FrmCal.ccb_S1.Value = d1
        FrmCal.ccb_S2.Value = d2

        FrmCal.rdb_IDEmp.Checked = True
        FrmCal.ckShowMsg = 1
        FrmCal.mccS_Emp.Text = IDT
        FrmCal.mccE_Emp.Text = FrmCal.mccS_Emp.Text
        FrmCal.Process_()
        FrmCal.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Nothing is saved without an employee.
        If IDEmp = 0 Then Exit Sub
        Dim CkD As Boolean
        ' The name box holds NName, and its first space-separated word goes to the log.
        tmpPersonCode = TextBox1.Text().Split(" ")

        ' CkD is true only for a one-day range. The duplicate warning is shown only then; longer
        ' ranges skip existing days without a message.
        If ccbDate.Value.Date = ccbEDate.Value.Date Then
            CkD = True
        Else
            CkD = False
        End If
        Dim YY As Date = ccbDate.Value.Date
        ' An end date before the start date saves nothing.
        If YY > ccbEDate.Value.Date Then Exit Sub
        ' Do…Loop While runs the body at least once, and the check above guarantees the start is
        ' not after the end. For example, a range from the 1st to the 3rd gives three passes, each
        ' handling one day in YY.
        Do
            Try
                ds_Table.Tables("ckOT").Clear()

            Catch ex As Exception

            End Try
            ' The duplicate check is limited to the same CK_ShiftOrder2 value, "1" for
            ' RadioButton1 and "2" otherwise. This allows one record per employee, day and shift
            ' order.
            If RadioButton1.Checked = True Then
                sqlStr = "Select   TAP_OTSpecial.* From TAP_OTSpecial Where" & _
                   " TAP_OTSpecial.PersonID=" & IDEmp & "  and TAP_OTSpecial.StatusDel=0 and " & _
                   "  TAP_OTSpecial.Date_OTSpecial='" & ConvertDate(YY.Date) & "' and CK_ShiftOrder2='1'" & _
                   " Order by TAP_OTSpecial.Date_OTSpecial Desc "
            Else
                sqlStr = "Select   TAP_OTSpecial.* From TAP_OTSpecial Where" & _
                  " TAP_OTSpecial.PersonID=" & IDEmp & "  and TAP_OTSpecial.StatusDel=0 and " & _
                  "  TAP_OTSpecial.Date_OTSpecial='" & ConvertDate(YY.Date) & "' and CK_ShiftOrder2='2'" & _
                  " Order by TAP_OTSpecial.Date_OTSpecial Desc "
            End If

            da_Table.GetDataset(ds_Table, sqlStr, "ckOT", False)
            If ds_Table.Tables("ckOT").Rows.Count > 0 Then
                If CkD = True Then
                    MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                cExecute = New connExecute("")
                ' The placeholders are positional, so the sixteen parameters must be added in the
                ' same order as the column list.
                cmdsqlStr = " INSERT INTO TAP_OTSpecial(PersonID,Date_OTSpecial,OT1,OT2,OT3,OT4,OT5,OT6,OT_Shift,OT_Food,OT_Special,StatusDel,UserObmevik,Nmemo,CK_ShiftOrder2" & _
                     ",ID_JobOT " & _
                    ") " & _
                    "VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
                cExecute.sqlParameter_Value("@p2", "D", YY.Date)
                ' CkTimeString normalizes each OT time text before storing it. The sixth value
                ' comes from mkeOT6, which gets no caption from this form.
                cExecute.sqlParameter_Value("@p3", "NV", CkTimeString(mkeOT1.Text))
                cExecute.sqlParameter_Value("@p4", "NV", CkTimeString(mkeOT2.Text))
                cExecute.sqlParameter_Value("@p5", "NV", CkTimeString(mkeOT3.Text))
                cExecute.sqlParameter_Value("@p6", "NV", CkTimeString(mkeOT4.Text))
                cExecute.sqlParameter_Value("@p7", "NV", CkTimeString(mkeOT5.Text))
                cExecute.sqlParameter_Value("@p8", "NV", CkTimeString(mkeOT6.Text))

                ' Val gives 0 for empty text and reads only the leading number, so "12abc" becomes
                ' 12.
                cExecute.sqlParameter_Value("@p9", "F", Val(txt_Shift.Text))
                cExecute.sqlParameter_Value("@p10", "F", Val(txt_Food.Text))
                cExecute.sqlParameter_Value("@p11", "F", Val(txt_special.Text))
                cExecute.sqlParameter_Value("@p12", "B", 0)
                ' Stores the user name immediately followed by the current date-time, with no
                ' separator.
                cExecute.sqlParameter_Value("@p13", "NV", LoginTime.L_User & "" & Now)
                cExecute.sqlParameter_Value("@p14", "NV", txtNNmemo.Text & "")
                If RadioButton1.Checked = True Then
                    cExecute.sqlParameter_Value("@p15", "NV", "1")
                Else
                    cExecute.sqlParameter_Value("@p15", "NV", "2")
                End If
                ' Any error while reading mcc_Job.Value falls back to NULL, just as empty text
                ' does.
                Try
                    If mcc_Job.Text = "" Then
                        cExecute.sqlParameter_Value("@p16", "NM", System.DBNull.Value)
                    Else
                        cExecute.sqlParameter_Value("@p16", "NM", Val(mcc_Job.Value & ""))
                    End If
                Catch ex As Exception
                    cExecute.sqlParameter_Value("@p16", "NM", System.DBNull.Value)
                End Try

                cExecute.ExecuteNonQuery()
            End If
            ' A log entry marked "Add" is written for every day of the range, including days
            ' skipped as duplicates.
            Old_DaTA = "Add"
            New_DaTA = "" & Format(YY.Date, "dd/MM/yy") & " " & mkeOT1.Text & "," & mkeOT2.Text & "," & mkeOT3.Text & "," & mkeOT4.Text & "," & mkeOT5.Text

            UpdateLogfile("OT Special byUser", Old_DaTA, New_DaTA, tmpPersonCode(0))

            YY = YY.AddDays(1)
        Loop While YY.Date <= ccbEDate.Value.Date
        If LoginTime.TypeProcess = 10 Then
            ' The employee text is the trimmed name box up to and including its first space. For
            ' example, "E001 Ann" gives InStr 5 and Mid returns "E001 ". Recalculation covers the
            ' whole range and runs only when TypeProcess is 10.
            CalProcess(ccbDate.Value, ccbEDate.Value, Mid(TextBox1.Text.Trim, 1, InStr(TextBox1.Text.Trim, " ")))
        End If
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        LoadOT()
    End Sub

    ''' <summary>
    ''' Soft-deletes by setting StatusDel to 1 inside a transaction. The ID is read through
    ''' DS_GetColum from the grid-bound TAP_OTSpecial table. The log then records that row's date
    ''' and its first five OT values, and when TypeProcess is 10 that single day is reprocessed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        tmpPersonCode = TextBox1.Text().Split(" ")

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' With no rows loaded nothing is updated, but LoadOT still runs below.
            If ds_Table.Tables("TAP_OTSpecial").Rows.Count > 0 Then


                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Update  TAP_OTSpecial set StatusDel=1 Where TAP_OTSpecial.ID_OTSpecial=" & _
                 da_Table.DS_GetColum(Me, ds_Table, "ID_OTSpecial", "TAP_OTSpecial") & ""

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                Old_DaTA = "Del"
                New_DaTA = "" & Format(da_Table.DS_GetColum(Me, ds_Table, "Date_OTSpecial", "TAP_OTSpecial") & "", "dd/MM/yy") & " " & da_Table.DS_GetColum(Me, ds_Table, "OT1", "TAP_OTSpecial") & "," & da_Table.DS_GetColum(Me, ds_Table, "OT2", "TAP_OTSpecial") & "," & da_Table.DS_GetColum(Me, ds_Table, "OT3", "TAP_OTSpecial") & "," & da_Table.DS_GetColum(Me, ds_Table, "OT4", "TAP_OTSpecial") & "," & da_Table.DS_GetColum(Me, ds_Table, "OT5", "TAP_OTSpecial")

                UpdateLogfile("OT Special byUser", Old_DaTA, New_DaTA, tmpPersonCode(0))
                If LoginTime.TypeProcess = 10 Then
                    CalProcess(da_Table.DS_GetColum(Me, ds_Table, "Date_OTSpecial", "TAP_OTSpecial"), da_Table.DS_GetColum(Me, ds_Table, "Date_OTSpecial", "TAP_OTSpecial"), Mid(TextBox1.Text.Trim, 1, InStr(TextBox1.Text.Trim, " ")))

                End If
            End If
        End If

        ' Reloads whether the user answered Yes or No.
        LoadOT()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Search 

        Dim FmOT As New frmSearchPerson
        ' The dialog receives this form through fMe. _Find, which takes a PersonID, is the
        ' matching entry point on this form.
        FmOT.Case_ = "frmOTbyUser"
        FmOT.fMe = Me
        FmOT.ShowDialog()
        FmOT.Dispose()
    End Sub
    ''' <summary>
    ''' Works like Load_Emp but matches by PersonID and also fills txtEmp with the code. Val turns a
    ''' non-numeric ID into 0.
    ''' </summary>
    Sub _Find(ByVal ID As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonID=" & Val(ID) & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""
        Else
            IDEmp = 0
            TextBox1.Text = ""
            txtEmp.Text = ""
        End If
        LoadOT()
    End Sub

    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        ' Picking a start date resets the end date to the same day, so the default range is a
        ' single day.
        ccbEDate.Value = ccbDate.Value
    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' Pressing Enter re-queries using the row limit typed into the combo box.
        If Asc(e.KeyChar) = 13 Then
            LoadOT()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        LoadOT()
    End Sub

    ''' <summary>
    ''' After the job templates are edited in frmShifttemplate case "3", TAM_JobOT is reloaded into
    ''' the shared table so mcc_Job and grid dropdown 1 show the changes.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Fshift As New frmShifttemplate
        Fshift._Case = "3"
        Fshift.TopMost = True
        Fshift.ShowDialog()
        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
    End Sub

End Class
