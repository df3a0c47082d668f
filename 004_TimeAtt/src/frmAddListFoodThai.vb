''' <summary>
''' Edits a per-company, per-day list of numbered food entries kept in Tmp_Eltezo_setFood, shows
''' them in the gexStatus grid and writes grid edits back through da_Table. LoadData reads the rows
''' for the date in ccbDate, and if that day has none it first inserts four blank rows numbered 1 to
''' 4, so the grid always has slots to fill. Save writes pending grid edits to the database and
''' reloads; it runs from the save-and-close button and from Enter in the grid. The copy path
''' (Button4 opens the range panel, Button1 runs it) writes the loaded day's names into every day of
''' a chosen range, inserting or updating each row by No_. ds_Table is shared by all of these and
''' holds both the day's table and a scratch "ck" table.
''' </summary>
Public Class frmAddListFoodThai

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' When this is 0, Load resets ccbDate to today. Any other value keeps whatever date the caller
    ''' put in ccbDate before showing the form.
    ''' </summary>
    Public Case_ As Integer = 0

    Public Sub LoadLang()
    End Sub

    Private Sub frmAddListFoodThai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These range pickers only matter for copying, and Button4 overwrites both before the copy
        ' panel is shown.
        ccb_S1.Value = Now
        ccb_S2.Value = Now

        If Case_ = 0 Then
            ccbDate.Value = Now.Date
        End If



        ' LoadData must create and fill the table before SetDataBindings binds the grid to it.
        LoadLang()
        LoadData()
        SetDataBindings()
    End Sub

    Public Sub LoadData()
        Try
            ' The Try absorbs the error on first load, when ds_Table has no table of this name
            ' yet. Clearing first means rows from a previously chosen date are not mixed in with
            ' the new fill.
            ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
        Catch ex As Exception
        End Try
        ' Only the date part of ccbDate is used, formatted by ConvertDate, together with the
        ' logged-in company.
        sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & ConvertDate(ccbDate.Value.Date) & "'  and ID_Company = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)


        ' An empty day is seeded with rows No_ 1 to 4, each with empty Name_ and Type_Food. Each
        ' insert commits in its own transaction, so a failure part-way keeps the rows already
        ' inserted.
        If ds_Table.Tables("Tmp_Eltezo_setFood").Rows.Count = 0 Then
            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food)  values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
            cExecute.sqlParameter_Value("@p3", "I", 1)
            cExecute.sqlParameter_Value("@p4", "NV", "")
            cExecute.sqlParameter_Value("@p5", "NV", "")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()


            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food)  values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
            cExecute.sqlParameter_Value("@p3", "I", 2)
            cExecute.sqlParameter_Value("@p4", "NV", "")
            cExecute.sqlParameter_Value("@p5", "NV", "")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()


            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food)  values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
            cExecute.sqlParameter_Value("@p3", "I", 3)
            cExecute.sqlParameter_Value("@p4", "NV", "")
            cExecute.sqlParameter_Value("@p5", "NV", "")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()



            cExecute = New connExecute("")
            cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food)  values(?,?,?,?,?) "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p2", "DT", ccbDate.Value.Date)
            cExecute.sqlParameter_Value("@p3", "I", 4)
            cExecute.sqlParameter_Value("@p4", "NV", "")
            cExecute.sqlParameter_Value("@p5", "NV", "")
            cExecute.ExecuteNonQuery()
            cExecute.Commit()


            Try
                ds_Table.Tables("Tmp_Eltezo_setFood").Clear()
            Catch ex As Exception
            End Try

            ' The table is read again so the grid shows the four rows just inserted.
            sqlStr = "select * from Tmp_Eltezo_setFood  Where WorkDay = '" & ConvertDate(ccbDate.Value.Date) & "'  and ID_Company = " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "Tmp_Eltezo_setFood", False)


        End If


    End Sub

    Public Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "Tmp_Eltezo_setFood")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call Save()

        Me.Close()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' Keys.Enter has key value 13, so both tests match the same key.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            Call Save()
        End If
    End Sub

    Sub Save()
        ' This pushes the grid's in-progress cell edit into ds_Table. Without it, da_Table.Update
        ' would not see the cell still being edited.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "Tmp_Eltezo_setFood")

        ' New-row entry is switched on at both grid and root-table level before the reload.
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True

        ' The reload rereads the day from the database, and MoveFirst puts the cursor back on the
        ' first row.
        LoadData()
        gexStatus.MoveFirst()
    End Sub

    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        LoadData()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' By default the range is the single day after the selected date. For a selected day D,
        ' both pickers show D+1, so a copy fills only D+1.
        ccb_S1.Value = ccbDate.Value.Date.AddDays(1)
        ccb_S2.Value = ccbDate.Value.Date.AddDays(1)
        GroupBox2.Visible = True
        Panel1.Visible = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Answering No, which is the default button, hides the panel and leaves without writing
        ' anything.
        If MessageBox.Show("คุณต้องการที่จะทำการ คัดลอกข้อมูล ไปช่วงวันที่   " & Format(ccb_S1.Value.Date, "dd/MMM/yyyy") & " - " & Format(ccb_S2.Value.Date, "dd/MMM/yyyy") & " ใช่หรือไม่", _
          TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            GroupBox2.Visible = False
            Panel1.Visible = False
            Exit Sub
        End If

        ' Current grid edits are saved first, so the copied names match what is stored for the
        ' source day.
        gexStatus.UpdateData()
        da_Table.Update(ds_Table, "Tmp_Eltezo_setFood")


        Dim Colrow As DataRow

        Dim D_Str As Date = ccb_S1.Value.Date
        ' The range includes both ends. If S2 is earlier than S1, the loop runs zero times, but
        ' the completion message still appears.
        While D_Str.Date <= ccb_S2.Value.Date
            ' The rows come from the source day already loaded. Lookups go into the separate "ck"
            ' table, so this row collection is not refilled while it is being iterated.
            For Each Colrow In ds_Table.Tables("Tmp_Eltezo_setFood").Rows


                Try
                    ds_Table.Tables("ck").Clear()
                Catch ex As Exception

                End Try


                ' This checks whether the target day already has a row with the same No_ for this
                ' company.
                sqlStr = "select * from Tmp_Eltezo_setFood  Where   No_ = " & Val(Colrow("No_") & "") & " and WorkDay = '" & ConvertDate(D_Str.Date) & "'  and ID_Company = " & LoginTime.ID_Company
                da_Table.GetDataset(ds_Table, sqlStr, "ck", False)


                If ds_Table.Tables("ck").Rows.Count = 0 Then

                    ' Only No_ and Name_ are copied into a new row. Type_Food is written empty.
                    cExecute = New connExecute("")
                    cmdsqlStr = "Insert into Tmp_Eltezo_setFood (ID_Company,WorkDay,No_,Name_,Type_Food)  values(?,?,?,?,?) "
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                    cExecute.sqlParameter_Value("@p2", "DT", D_Str.Date)
                    cExecute.sqlParameter_Value("@p3", "I", Val(Colrow("No_") & ""))
                    cExecute.sqlParameter_Value("@p4", "NV", Colrow("Name_") & "")
                    cExecute.sqlParameter_Value("@p5", "NV", "")
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Else

                    cExecute = New connExecute("")
                    ' Only Name_ is overwritten, so a target row's existing Type_Food is kept.
                    ' Every row of that day with this No_ is updated.
                    cmdsqlStr = " Update  Tmp_Eltezo_setFood   set Name_=?  Where   No_ = " & Val(Colrow("No_") & "") & " and WorkDay = '" & ConvertDate(D_Str.Date) & "'  and ID_Company = " & LoginTime.ID_Company

                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@p1", "NV", Colrow("Name_") & "")
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                End If

            Next
            ' The loop advances one day at a time. For example, S1 = D and S2 = D+2 gives three
            ' passes over the source rows.
            D_Str = D_Str.Date.AddDays(1)
        End While


        ' ds_Table still holds the source day, so the grid is unchanged after copying.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


        GroupBox2.Visible = False
        Panel1.Visible = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling hides the copy panel without writing anything.
        GroupBox2.Visible = False
        Panel1.Visible = False
    End Sub
End Class
