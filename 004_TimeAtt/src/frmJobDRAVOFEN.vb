' Records up to three job entries per employee per day, each with a rate, a percentage, a computed
' amount, an overtime time and an overtime amount, plus a note, document and time text for each
' slot. The form loads the job master into three dropdowns and the records into the grid. Choosing
' a job copies its rate, percentage and overtime rate into that slot's boxes and derives the
' amounts. Saving turns the typed employee code into a person ID, refuses a second record for the
' same person and date, inserts the row inside a transaction and reloads the grid. All queries
' share ds_Table, each result under its own table name.
Imports TimeAtt.TMsg
Imports TimeAtt.M_Num
Imports Janus.Windows.GridEX

Public Class frmJobDRAVOFEN
    ''' <summary>
    ''' Shared store for every query result on the form, keyed by table name: the job master, the
    ''' records shown in gexTime, the employee lookup and the note list.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Adapter for the employee lookups and the note list.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Adapter used only by SaveData for the duplicate check, which writes its result into the
    ''' grid's table.
    ''' </summary>
    Dim da_Ma As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Person ID of the employee found from the typed code or the search. Load_Emp and _Find set it
    ''' to 0 when no person matches, and SaveData refuses to save while it is 0.
    ''' </summary>
    Public IDEmp As Integer
    Public JobCode As Integer
    Dim ds_ As New DataSet
    ''' <summary>
    ''' Adapter for the job master query only.
    ''' </summary>
    Dim da_JobName As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Adapter for the grid's record query.
    ''' </summary>
    Dim da_TAP_Job_DRAVOFEN As New Mydata(adoConn, "", "")
    Dim dv As DataView
    ''' <summary>
    ''' Zero means the grid lists every record of the date in ccbDate. Any other value is taken as a
    ''' person ID, and the grid then lists that person's 50 newest records instead.
    ''' </summary>
    Public CaseEmp As Double = 0
    ''' <summary>
    ''' F2 saves the current entry and returns focus to the employee code box for the next entry.
    ''' </summary>
    Private Sub frmJobDRAVOFEN_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F2 Then
            SaveData()
            txtEmp.Focus()
        End If
    End Sub
    Private Sub TAP_Job_DRAVOFEN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The date must be set before LoadTAP_Job_DRAVOFEN, because in date mode the record query
        ' filters on it.
        ccbDate.Value = Now
        LoadTAM_Job_DRAVOFEN()
        ' All three job dropdowns bind to the same job master table, so each slot chooses from the
        ' same job list.
        mcc_job1.SetDataBinding(ds_Table, "LoadTAM_Job_DRAVOFEN")
        mcc_job2.SetDataBinding(ds_Table, "LoadTAM_Job_DRAVOFEN")
        mcc_job3.SetDataBinding(ds_Table, "LoadTAM_Job_DRAVOFEN")

        LoadTAP_Job_DRAVOFEN()
        txtEmp.Focus()
        ' When CkShow_Job returns False, the rate, percentage and amount boxes of all three slots
        ' and the matching grid columns are hidden, and Button4 ends up hidden as well. The
        ' dropdown handlers still fill these boxes and SaveData still stores them; they are only
        ' not shown.
        If CkShow_Job() = False Then
            Button4.Visible = True

            txt_Job1rates.Visible = False
            txt_Job1Percent.Visible = False
            txt_Job1Bath.Visible = False
            txt_Job1ratesOT.Visible = False
            txt_Job1BathOT.Visible = False

            txt_Job2rates.Visible = False
            txt_Job2Percent.Visible = False
            txt_Job2Bath.Visible = False
            txt_Job2ratesOT.Visible = False
            txt_Job2BathOT.Visible = False

            txt_Job3rates.Visible = False
            txt_Job3Percent.Visible = False
            txt_Job3Bath.Visible = False
            txt_Job3ratesOT.Visible = False
            txt_Job3BathOT.Visible = False


            ' Grid columns are hidden by name, so these names must match the column names returned
            ' by the record query.
            gexTime.Tables(0).Columns("Job1_RatesJob").Visible = False
            gexTime.Tables(0).Columns("Job1_Percent").Visible = False
            gexTime.Tables(0).Columns("Job1_BathJob").Visible = False
            gexTime.Tables(0).Columns("Job1_RatesOT").Visible = False
            gexTime.Tables(0).Columns("Job1_BathOT").Visible = False

            gexTime.Tables(0).Columns("Job2_RatesJob").Visible = False
            gexTime.Tables(0).Columns("Job2_Percent").Visible = False
            gexTime.Tables(0).Columns("Job2_BathJob").Visible = False
            gexTime.Tables(0).Columns("Job2_RatesOT").Visible = False
            gexTime.Tables(0).Columns("Job2_BathOT").Visible = False

            gexTime.Tables(0).Columns("Job3_RatesJob").Visible = False
            gexTime.Tables(0).Columns("Job3_Percent").Visible = False
            gexTime.Tables(0).Columns("Job3_BathJob").Visible = False
            gexTime.Tables(0).Columns("Job3_RatesOT").Visible = False
            gexTime.Tables(0).Columns("Job3_BathOT").Visible = False

            Button4.Visible = False
        End If
        ' The note lists for the three company boxes are loaded last; they do not depend on the
        ' grid.
        LoadComboCompany()
    End Sub
    ''' <summary>
    ''' Empties every job slot input, including the overtime time boxes, but leaves the employee,
    ''' company, document and time fields as they are.
    ''' </summary>
    Sub ClearText()
        mcc_job1.Text = ""
        mcc_job2.Text = ""
        mcc_job3.Text = ""

        mcc_job1.Text = ""
        txt_Job1rates.Text = ""
        txt_Job1Percent.Text = ""
        txt_Job1Bath.Text = ""
        txt_Job1OT.Text = ""
        txt_Job1ratesOT.Text = ""
        txt_Job1BathOT.Text = ""

        mcc_job2.Text = ""
        txt_Job2rates.Text = ""
        txt_Job2Percent.Text = ""
        txt_Job2Bath.Text = ""
        txt_Job2OT.Text = ""
        txt_Job2ratesOT.Text = ""
        txt_Job2BathOT.Text = ""

        mcc_job3.Text = ""
        txt_Job3rates.Text = ""
        txt_Job3Percent.Text = ""
        txt_Job3Bath.Text = ""
        txt_Job3OT.Text = ""
        txt_Job3ratesOT.Text = ""
        txt_Job3BathOT.Text = ""
    End Sub

    Sub LoadTAM_Job_DRAVOFEN()
        Try
            ' On the first call the table does not exist yet, so Tables returns Nothing and Clear
            ' throws. The empty Catch lets the first load go ahead, and later calls empty the old
            ' rows before the refill.
            ds_Table.Tables("LoadTAM_Job_DRAVOFEN").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "select * from TAM_Job_DRAVOFEN"
        da_JobName.GetDataset(ds_Table, sqlStr, "LoadTAM_Job_DRAVOFEN", False)

    End Sub

    ''' <summary>
    ''' Fills the grid with the job records, joined to the job master for each slot's name and to
    ''' the person and title tables for the employee code and display name. The WHERE clause depends
    ''' on CaseEmp, and the grid is rebound after each fill.
    ''' </summary>
    Public Sub LoadTAP_Job_DRAVOFEN()
        Try
            ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Clear()
        Catch ex As Exception
        End Try

        If CaseEmp = 0 Then
            ' TAM_Job_DRAVOFEN is joined three times, once per job slot, to get each slot's name. Outer
            ' joins keep a record even when a slot code matches no job, such as code 0 for an
            ' unused slot.
            sqlStr = " SELECT   TAP_Job_DRAVOFEN.Time_3, TAP_Job_DRAVOFEN.Time_2, TAP_Job_DRAVOFEN.Time_1, TAP_Job_DRAVOFEN.Company_3, TAP_Job_DRAVOFEN.Company_2, TAP_Job_DRAVOFEN.Company_1, TAP_Job_DRAVOFEN.Doc_1, TAP_Job_DRAVOFEN.Doc_2, " & _
                "    TAP_Job_DRAVOFEN.Doc_3,  TAP_Job_DRAVOFEN.PersonId, TAP_Job_DRAVOFEN.Job1_Code, TAM_Job_DRAVOFEN_2.JobName AS Job1_JobName, TAM_Job_DRAVOFEN_2.rates AS Job1_rates, " & _
                " PNT_Person.PersonCode, PNT_Person.InitialID, PNT_Person.FnameE, PNT_Person.LnameE, PNM_Initial.InitialE, PNM_Initial.InitialT + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS NName, " & _
                "TAP_Job_DRAVOFEN.Job1_RatesJob, TAP_Job_DRAVOFEN.Job1_Percent, TAP_Job_DRAVOFEN.Date_, TAP_Job_DRAVOFEN.Job1_BathJob, TAP_Job_DRAVOFEN.Job1_OT, TAP_Job_DRAVOFEN.Job1_RatesOT, TAP_Job_DRAVOFEN.Job1_BathOT, " & _
                "TAP_Job_DRAVOFEN.Job2_Code, TAP_Job_DRAVOFEN.Job2_RatesJob, TAP_Job_DRAVOFEN.Job2_Percent, TAP_Job_DRAVOFEN.Job2_BathJob, TAP_Job_DRAVOFEN.Job2_OT, TAP_Job_DRAVOFEN.Job2_RatesOT, TAP_Job_DRAVOFEN.Job2_BathOT, " & _
                "TAP_Job_DRAVOFEN.Job3_Code, TAP_Job_DRAVOFEN.Job3_RatesJob, TAP_Job_DRAVOFEN.Job3_Percent, TAP_Job_DRAVOFEN.Job3_BathJob, TAP_Job_DRAVOFEN.Job3_OT, TAP_Job_DRAVOFEN.Job3_RatesOT, TAP_Job_DRAVOFEN.Job3_BathOT, " & _
                "TAM_Job_DRAVOFEN_1.JobName AS Job2_JobName, TAM_Job_DRAVOFEN.JobName AS Job3_JobName " & _
                "FROM    TAM_Job_DRAVOFEN RIGHT OUTER JOIN " & _
                "    TAP_Job_DRAVOFEN ON TAM_Job_DRAVOFEN.JobCode = TAP_Job_DRAVOFEN.Job3_Code LEFT OUTER JOIN " & _
                "TAM_Job_DRAVOFEN AS TAM_Job_DRAVOFEN_1 ON TAP_Job_DRAVOFEN.Job2_Code = TAM_Job_DRAVOFEN_1.JobCode LEFT OUTER JOIN " & _
                "   TAM_Job_DRAVOFEN AS TAM_Job_DRAVOFEN_2 ON TAP_Job_DRAVOFEN.Job1_Code = TAM_Job_DRAVOFEN_2.JobCode LEFT OUTER JOIN " & _
                " PNT_Person LEFT OUTER JOIN " & _
                "  PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID ON TAP_Job_DRAVOFEN.PersonId = PNT_Person.PersonID "
            ' Date mode: only records whose Date_ equals the picked date, ordered by employee
            ' code.
            sqlStr = sqlStr & " Where Date_= '" & ConvertDate(ccbDate.Value) & "'  order by PNT_Person.PersonCode"
        Else
            ' Person mode uses the same columns and joins, but limits the result to 50 rows.
            sqlStr = " SELECT Top 50   TAP_Job_DRAVOFEN.Time_3, TAP_Job_DRAVOFEN.Time_2, TAP_Job_DRAVOFEN.Time_1, TAP_Job_DRAVOFEN.Company_3, TAP_Job_DRAVOFEN.Company_2, TAP_Job_DRAVOFEN.Company_1, TAP_Job_DRAVOFEN.Doc_1, TAP_Job_DRAVOFEN.Doc_2, " & _
               "    TAP_Job_DRAVOFEN.Doc_3, TAP_Job_DRAVOFEN.PersonId, TAP_Job_DRAVOFEN.Job1_Code, TAM_Job_DRAVOFEN_2.JobName AS Job1_JobName, TAM_Job_DRAVOFEN_2.rates AS Job1_rates, " & _
               " PNT_Person.PersonCode, PNT_Person.InitialID, PNT_Person.FnameE, PNT_Person.LnameE, PNM_Initial.InitialE, PNM_Initial.InitialT + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS NName, " & _
               "TAP_Job_DRAVOFEN.Job1_RatesJob, TAP_Job_DRAVOFEN.Job1_Percent, TAP_Job_DRAVOFEN.Date_, TAP_Job_DRAVOFEN.Job1_BathJob, TAP_Job_DRAVOFEN.Job1_OT, TAP_Job_DRAVOFEN.Job1_RatesOT, TAP_Job_DRAVOFEN.Job1_BathOT, " & _
               "TAP_Job_DRAVOFEN.Job2_Code, TAP_Job_DRAVOFEN.Job2_RatesJob, TAP_Job_DRAVOFEN.Job2_Percent, TAP_Job_DRAVOFEN.Job2_BathJob, TAP_Job_DRAVOFEN.Job2_OT, TAP_Job_DRAVOFEN.Job2_RatesOT, TAP_Job_DRAVOFEN.Job2_BathOT, " & _
               "TAP_Job_DRAVOFEN.Job3_Code, TAP_Job_DRAVOFEN.Job3_RatesJob, TAP_Job_DRAVOFEN.Job3_Percent, TAP_Job_DRAVOFEN.Job3_BathJob, TAP_Job_DRAVOFEN.Job3_OT, TAP_Job_DRAVOFEN.Job3_RatesOT, TAP_Job_DRAVOFEN.Job3_BathOT, " & _
               "TAM_Job_DRAVOFEN_1.JobName AS Job2_JobName, TAM_Job_DRAVOFEN.JobName AS Job3_JobName " & _
               "FROM    TAM_Job_DRAVOFEN RIGHT OUTER JOIN " & _
               "    TAP_Job_DRAVOFEN ON TAM_Job_DRAVOFEN.JobCode = TAP_Job_DRAVOFEN.Job3_Code LEFT OUTER JOIN " & _
               "TAM_Job_DRAVOFEN AS TAM_Job_DRAVOFEN_1 ON TAP_Job_DRAVOFEN.Job2_Code = TAM_Job_DRAVOFEN_1.JobCode LEFT OUTER JOIN " & _
               "   TAM_Job_DRAVOFEN AS TAM_Job_DRAVOFEN_2 ON TAP_Job_DRAVOFEN.Job1_Code = TAM_Job_DRAVOFEN_2.JobCode LEFT OUTER JOIN " & _
               " PNT_Person LEFT OUTER JOIN " & _
               "  PNM_Initial ON PNT_Person.InitialID = PNM_Initial.InitialID ON TAP_Job_DRAVOFEN.PersonId = PNT_Person.PersonID "
            ' CaseEmp is concatenated as a number, so a value of 125 gives PersonId= 125, and the
            ' sort puts the latest Date_ first.
            sqlStr = sqlStr & " Where TAP_Job_DRAVOFEN.PersonId= " & CaseEmp & "  Order by date_ Desc "
        End If
        da_TAP_Job_DRAVOFEN.GetDataset(ds_Table, sqlStr, "LoadTAP_Job_DRAVOFEN", False)
        gexTime.SetDataBinding(ds_Table, "LoadTAP_Job_DRAVOFEN")
    End Sub

    ''' <summary>
    ''' Opens the person search and passes this form to it so the chosen person can be handed back.
    ''' The three overtime time boxes are blanked after the dialog closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim sf As New frmSearchPerson
        sf.Case_ = "frmJobDRAVOFEN"
        sf.fMe = Me
        sf.ShowDialog()
        sf.Dispose()
        txt_Job1OT.Text = ""
        txt_Job2OT.Text = ""
        txt_Job3OT.Text = ""

    End Sub

    ''' <summary>
    ''' Finds the person ID and display name for an employee code. Single quotes in the code are
    ''' doubled, so the code A'1 is sent as 'A''1'. The query text before the code filter comes from
    ''' LoginTime, so whatever that text restricts also limits which codes are found.
    ''' </summary>
    Sub Load_Emp(ByVal Code_ As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_ & "", "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' With no match, IDEmp is reset to 0 and the name box is cleared. SaveData and the Enter
        ' handler both rely on this to reject the code.
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            IDEmp = 0
            TextBox1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every record of the person and date in the grid's current row,
    ''' then reloads the grid. The row count check avoids reading a current row when the grid is
    ''' empty.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both key values come from the selected grid row, not from the input boxes, so
                ' the highlighted row is the one removed.
                cmdsqlStr = "Delete From TAP_Job_DRAVOFEN  Where PersonID =" & gexTime.GetValue("PersonID") & _
                    " and Date_ ='" & ConvertDate(CDate(gexTime.GetValue("Date_"))) & "'"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            LoadTAP_Job_DRAVOFEN()
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as Load_Emp but by person ID. Val turns a blank or non-numeric ID into 0. It
    ''' also writes the person's code into txtEmp and clears the job slots, so the new entry starts
    ''' empty.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonID=" & Val(ID & "") & "  order by PNT_Person.PersonCode "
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
        ClearText()
    End Sub

    ''' <summary>
    ''' Colours grid rows by the Approve value: 1, 2 and 3 each get their own background colour, and
    ''' N is drawn in red with strike-through. The conditions are added to the root table, so each
    ''' call adds another set.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim TAP_Job_DRAVOFEN As GridEXFormatCondition = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "1")
        TAP_Job_DRAVOFEN.FormatStyle.BackColor = Color.FromArgb(192, 192, 255)
        gexTime.RootTable.FormatConditions.Add(TAP_Job_DRAVOFEN)

        TAP_Job_DRAVOFEN = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "2")
        TAP_Job_DRAVOFEN.FormatStyle.BackColor = Color.FromArgb(192, 192, 50)
        gexTime.RootTable.FormatConditions.Add(TAP_Job_DRAVOFEN)

        TAP_Job_DRAVOFEN = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "3")
        TAP_Job_DRAVOFEN.FormatStyle.BackColor = Color.FromArgb(192, 125, 150)
        gexTime.RootTable.FormatConditions.Add(TAP_Job_DRAVOFEN)


        TAP_Job_DRAVOFEN = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "N")
        TAP_Job_DRAVOFEN.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        TAP_Job_DRAVOFEN.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(TAP_Job_DRAVOFEN)


    End Sub

    ''' <summary>
    ''' Enter in the code box looks up the employee and moves on to the first job only when a name
    ''' was found. An unknown code keeps the focus where it is.
    ''' </summary>
    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then

            Load_Emp(txtEmp.Text)
            If TextBox1.Text <> "" Then
                mcc_job1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the employee, checks for an existing record on the same date, inserts the new one and
    ''' resets the inputs. The grid is reloaded whether or not the insert happened.
    ''' </summary>
    Sub SaveData()
        ' The typed code is looked up again here, so the record is saved under the person it names.
        If txtEmp.Text <> "" Then Load_Emp(txtEmp.Text)
        ' Either a blank code or a code that was not found stops the save with a prompt to enter
        ' the employee code.
        If txtEmp.Text = "" Or IDEmp = 0 Then
            MessageBox.Show("กรุณาใส่รหัสพนักงาน", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                ' The duplicate check reuses the grid's table. The grid therefore shows only the
                ' match until LoadTAP_Job_DRAVOFEN below refills it.
                ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Clear()
            Catch ex As Exception
            End Try

            ' Duplicate rule: one record per person per calendar day. The time part of the picked
            ' date is dropped before the comparison.
            sqlStr = "select * from TAP_Job_DRAVOFEN where PersonID = " & IDEmp & " and TAP_Job_DRAVOFEN.Date_ ='" & ConvertDate(ccbDate.Value.Date) & "'"
            da_Ma.GetDataset(ds_Table, sqlStr, "LoadTAP_Job_DRAVOFEN", False)
            ' No row found means the date is still free for this person.
            If ds_Table.Tables("LoadTAP_Job_DRAVOFEN").Rows.Count = 0 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    ' The placeholders are unnamed question marks, so the parameters below bind by
                    ' position. Their call order must match this column list exactly, from
                    ' PersonID through Time_3.
                    cmdsqlStr = "Insert Into TAP_Job_DRAVOFEN(PersonID,Date_,Job1_Code,Job1_RatesJob,Job1_Percent,Job1_BathJob,Job1_OT,Job1_RatesOT,Job1_BathOT,Job2_Code,Job2_RatesJob,Job2_Percent,Job2_BathJob,Job2_OT,Job2_RatesOT,Job2_BathOT,Job3_Code,Job3_RatesJob,Job3_Percent,Job3_BathJob,Job3_OT,Job3_RatesOT,Job3_BathOT,Company_1,Company_2,Company_3, " & _
                        " Doc_1,Doc_2,Doc_3 ,Time_1,Time_2,Time_3) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()

                    cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
                    ' Only the date part is stored, which matches the duplicate check above.
                    cExecute.sqlParameter_Value("@p2", "D", ccbDate.Value.Date)
                    ' Val converts the selected job code to a number. The rate, percentage and
                    ' amount boxes also go through Val, so blank text is stored as 0.
                    cExecute.sqlParameter_Value("@p3", "NM", Val(mcc_job1.Value))
                    cExecute.sqlParameter_Value("@p4", "F", Val(txt_Job1rates.Text))
                    cExecute.sqlParameter_Value("@p5", "F", Val(txt_Job1Percent.Text))
                    cExecute.sqlParameter_Value("@p6", "F", Val(txt_Job1Bath.Text))
                    ' The overtime time is kept as trimmed text in its hours:minutes form rather
                    ' than as a number.
                    cExecute.sqlParameter_Value("@p7", "V", Trim(txt_Job1OT.Text) & "")
                    cExecute.sqlParameter_Value("@p8", "F", Val(txt_Job1ratesOT.Text))
                    cExecute.sqlParameter_Value("@p9", "F", Val(txt_Job1BathOT.Text))

                    cExecute.sqlParameter_Value("@p10", "NM", Val(mcc_job2.Value))
                    cExecute.sqlParameter_Value("@p11", "F", Val(txt_Job2rates.Text))
                    cExecute.sqlParameter_Value("@p12", "F", Val(txt_Job2Percent.Text))
                    cExecute.sqlParameter_Value("@p13", "F", Val(txt_Job2Bath.Text))
                    cExecute.sqlParameter_Value("@p14", "V", Trim(txt_Job2OT.Text) & "")
                    cExecute.sqlParameter_Value("@p15", "F", Val(txt_Job2ratesOT.Text))
                    cExecute.sqlParameter_Value("@p16", "F", Val(txt_Job2BathOT.Text))

                    cExecute.sqlParameter_Value("@p17", "NM", Val(mcc_job3.Value))
                    cExecute.sqlParameter_Value("@p18", "F", Val(txt_Job3rates.Text))
                    cExecute.sqlParameter_Value("@p19", "F", Val(txt_Job3Percent.Text))
                    cExecute.sqlParameter_Value("@p20", "F", Val(txt_Job3Bath.Text))
                    cExecute.sqlParameter_Value("@p21", "V", Trim(txt_Job3OT.Text) & "")
                    cExecute.sqlParameter_Value("@p22", "F", Val(txt_Job3ratesOT.Text))
                    cExecute.sqlParameter_Value("@p23", "F", Val(txt_Job3BathOT.Text))
                    ' Company, document and time fields are saved exactly as typed, even when
                    ' empty.
                    cExecute.sqlParameter_Value("@p24", "NV", Company_1.Text & "")
                    cExecute.sqlParameter_Value("@p25", "NV", Company_2.Text & "")
                    cExecute.sqlParameter_Value("@p26", "NV", Company_3.Text & "")
                    cExecute.sqlParameter_Value("@p27", "NV", Doc_1.Text & "")
                    cExecute.sqlParameter_Value("@p28", "NV", Doc_2.Text & "")
                    cExecute.sqlParameter_Value("@p29", "NV", Doc_3.Text & "")

                    cExecute.sqlParameter_Value("@p30", "NV", Time_1.Text & "")
                    cExecute.sqlParameter_Value("@p31", "NV", Time_2.Text & "")
                    cExecute.sqlParameter_Value("@p32", "NV", Time_3.Text & "")

                    ' Transaction, ExecuteNonQuery and Commit run only after all parameters are
                    ' set. Any failure along the way rolls the transaction back and shows the
                    ' exception message.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try

            Else
                ' A duplicate date is reported and nothing is written, but the inputs are still
                ' cleared below.
                MessageBox.Show("วันที่ซ้ำ ไม่สามารถบันทึกได้", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

            End If
            ' Reloading replaces the single matching row that the duplicate check left in the
            ' grid's table.
            LoadTAP_Job_DRAVOFEN()
            txtEmp.Focus()
            ClearText()
            ' In date mode the employee is cleared for the next person. In person mode the
            ' employee stays, so more days can be entered for the same person.
            If CaseEmp = 0 Then
                txtEmp.Text = ""
                TextBox1.Text = ""
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Picking a new date reloads the grid. In person mode the query ignores the date, so the list
    ''' does not change.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        LoadTAP_Job_DRAVOFEN()
    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow

    End Sub


    ''' <summary>
    ''' After the job settings dialog closes, the job master is reloaded so the dropdowns show any
    ''' changed jobs, rates or percentages.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim f As New frmSetIngJobDRAVOFEN
        f.ShowDialog()
        LoadTAM_Job_DRAVOFEN()
    End Sub

    ''' <summary>
    ''' This also handles KeyUp, so typing in the dropdown refills the slot. It copies the selected
    ''' job's rates, its Job1 percentage and its OT rate. The slot amount is rate times percent over
    ''' 100: a rate of 400 at 50 gives 400 × 0.5 = 200, formatted with CkDigi. CalJob1 then
    ''' recomputes the overtime amount with the new OT rate.
    ''' </summary>
    Private Sub mcc_job1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_job1.CloseUp, mcc_job1.KeyUp
        If mcc_job1.Text <> "" Then
            txt_Job1rates.Text = CType(mcc_job1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("rates") & ""
            txt_Job1Percent.Text = CType(mcc_job1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("Job1") & ""
            txt_Job1ratesOT.Text = CType(mcc_job1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("OT") & ""
            txt_Job1Bath.Text = Format(Val(txt_Job1rates.Text & "") * (Val(txt_Job1Percent.Text & "") / 100), CkDigi)
            CalJob1()
        End If
    End Sub

    ''' <summary>
    ''' Enter in a job dropdown moves to that slot's overtime time box.
    ''' </summary>
    Private Sub mcc_job2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcc_job2.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txt_Job2OT.Focus()
        End If
    End Sub

    Private Sub mcc_job2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_job2.CloseUp, mcc_job2.KeyUp
        If mcc_job2.Text <> "" Then
            txt_Job2rates.Text = CType(mcc_job2.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("rates") & ""
            ' Slot 2 reads the job's Job2 column for its percentage, so one job can carry a
            ' different percentage in each slot.
            txt_Job2Percent.Text = CType(mcc_job2.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("Job2") & ""
            txt_Job2ratesOT.Text = CType(mcc_job2.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("OT") & ""
            txt_Job2Bath.Text = Format(Val(txt_Job2rates.Text & "") * (Val(txt_Job2Percent.Text & "") / 100), CkDigi)
            calJob2()
        End If
    End Sub

    Private Sub mcc_job3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcc_job3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txt_Job3OT.Focus()
        End If
    End Sub
    Private Sub mcc_job3_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_job3.CloseUp, mcc_job3.KeyUp
        If mcc_job3.Text <> "" Then
            txt_Job3rates.Text = CType(mcc_job3.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("rates") & ""
            ' Slot 3 reads the Job3 column; the amount is derived the same way as for slot 1.
            txt_Job3Percent.Text = CType(mcc_job3.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("Job3") & ""
            txt_Job3ratesOT.Text = CType(mcc_job3.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("OT") & ""
            txt_Job3Bath.Text = Format(Val(txt_Job3rates.Text & "") * (Val(txt_Job3Percent.Text & "") / 100), CkDigi)
            calJob3()
        End If
    End Sub


    ''' <summary>
    ''' Reads the overtime text as hours:minutes and adds hours times the OT rate to minutes times
    ''' the rate per minute. With 2:30 and an OT rate of 60, 2 × 60 + 30 × (60 / 60) = 150. A blank
    ''' time clears the amount.
    ''' </summary>
    Sub CalJob1()

        If txt_Job1OT.Text <> "" Then
            Dim ss As String() = txt_Job1OT.Text.Split(":")
            txt_Job1BathOT.Text = (Val(ss(0) & "") * Val(txt_Job1ratesOT.Text & "")) + (Val(ss(1) & "") * (Val(txt_Job1ratesOT.Text & "") / 60))
        Else
            txt_Job1BathOT.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from slot 1's overtime time to slot 2's job, continuing the entry order.
    ''' </summary>
    Private Sub txt_Job1OT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Job1OT.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            mcc_job2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Recalculated on every key release, so the amount follows the time as it is typed.
    ''' </summary>
    Private Sub txt_Job1OT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Job1OT.KeyUp
        CalJob1()
    End Sub

    ''' <summary>
    ''' Same hours:minutes calculation as CalJob1, using slot 2's time and OT rate.
    ''' </summary>
    Public Sub calJob2()


        If txt_Job2OT.Text <> "" Then
            Dim ss As String() = txt_Job2OT.Text.Split(":")
            txt_Job2BathOT.Text = (Val(ss(0) & "") * Val(txt_Job2ratesOT.Text & "")) + (Val(ss(1) & "") * (Val(txt_Job2ratesOT.Text & "") / 60))
        Else
            txt_Job2BathOT.Text = ""
        End If
    End Sub
    Private Sub txt_Job2OT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Job2OT.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            mcc_job3.Focus()
        End If
    End Sub
    Private Sub txt_Job2OT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Job2OT.KeyUp
        calJob2()
    End Sub

    ''' <summary>
    ''' Same hours:minutes calculation as CalJob1, using slot 3's time and OT rate.
    ''' </summary>
    Sub calJob3()


        If txt_Job3OT.Text <> "" Then
            Dim ss As String() = txt_Job3OT.Text.Split(":")
            txt_Job3BathOT.Text = (Val(ss(0) & "") * Val(txt_Job3ratesOT.Text & "")) + (Val(ss(1) & "") * (Val(txt_Job3ratesOT.Text & "") / 60))
        Else
            txt_Job3BathOT.Text = ""
        End If
    End Sub
    Private Sub txt_Job3OT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Job3OT.KeyUp
        calJob3()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the first job dropdown moves to its overtime time box.
    ''' </summary>
    Private Sub mcc_job1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcc_job1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            txt_Job1OT.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The note dialog can change the note list, so the three company boxes are refilled when it
    ''' closes.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim sS As New FrmSelectNoteOT
        sS.case_ = 1
        sS.ShowDialog()
        LoadComboCompany()
    End Sub
    ''' <summary>
    ''' Loads the notes sorted by NOTE_ and gives the same list to all three company boxes, skipping
    ''' blank or null notes. The boxes are cleared first so repeated loads do not add duplicate
    ''' entries.
    ''' </summary>
    Sub LoadComboCompany()
        Try
            ds_Table.Tables("TAM_NoteDRAVOFEN").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  NOTE_" & _
            "  FROM  TAM_NoteDRAVOFEN" & _
            "  order by NOTE_"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_NoteDRAVOFEN", False)

        Company_1.Items.Clear()
        Company_2.Items.Clear()
        Company_3.Items.Clear()
        For Each R As DataRow In ds_Table.Tables("TAM_NoteDRAVOFEN").Rows
            If R("NOTE_") & "" <> "" Then
                Company_1.Items.Add(R("NOTE_") & "")
                Company_2.Items.Add(R("NOTE_") & "")
                Company_3.Items.Add(R("NOTE_") & "")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the report viewer with the report name DRAVOFEN1.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim f As New FrmReport
        f.rpt_Name = "DRAVOFEN1"
        f.ShowDialog()
    End Sub
End Class
