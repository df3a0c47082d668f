Public Class frmSumIncom
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim SaveErr As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Buffers for one calculation run: dr is the current grouped row, SSum the rate per leave
        ' minute, and C_C holds the total row count at index 0 and the rows handled so far at
        ' index 1.
        Dim dr As DataRow
        Dim SSum As Double
        Dim C_C() As Long = {0, 0, 0}

        Dim ABS, MAbsence As String
        ' Val returns 0 for empty or non-numeric text, so a missing days-per-month value stops the
        ' run before anything is deleted or divided.
        If Val(txtDaypermonth.Text & "") = 0 Then
            Exit Sub
        End If
        Try
            ds_Table.Tables("T").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Selects only people with Resignstatus=1, chkDeletePerson=1 and the login company, on
        ' days that have some leave, within the two calendar dates. The results are still filed
        ' under the chosen ccmYear and mccMonth, which are separate controls.
        MAbsence = "  Where (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & _
                " and ((TAM_TimeDay.LeaveI1 + TAM_TimeDay.LeaveD1)>0)  and   " & _
                "TAM_TimeDay.WorkDay" & _
                " Between '" & ConvertDate(CalendarCombo1.Value) & "' AND '" & ConvertDate(CalendarCombo2.Value) & "' "

        ' Gives one row per person, with L1 holding the total leave minutes over the whole date
        ' range, together with the salary type and salary needed for pricing.
        sqlStr = "Select PNT_Person.PersonID ,PNT_Person.TypeProcessSalary, PNT_Person.Salary, SUM(TAM_TimeDay.LeaveI1 + TAM_TimeDay.LeaveD1) as  L1  " & LoginTime.sqlForm & "  " & _
                 " INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " & MAbsence & " " & _
                 " group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary,PNT_Person.Salary "

        da_Table.GetDataset(ds_Table, sqlStr, "T", False)

        XtraProgressBar1.BarValue = 0

        ' This count is the denominator for the progress percentage. For example, the third of
        ' four rows sets the bar to Int(3/4*100) = 75.
        C_C(0) = ds_Table.Tables("T").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True

        SaveErr = ""
        ' Clears any stored rows for the chosen year and month first, so a rerun replaces the
        ' results rather than adding to them. This happens even when the query returns no rows,
        ' which leaves that month empty.
        Del_Data()

        If ds_Table.Tables("T").Rows.Count > 0 Then
            For Each dr In ds_Table.Tables("T").Rows
                C_C(1) = C_C(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int((C_C(1) / C_C(0)) * 100)
                    XtraProgressBar1.TextBegin = "... "
                    XtraProgressBar1.BarPerformStep(False)
                End If
                '-------------- ส่งเข้ารายการได้ ---------------
                If dr("TypeProcessSalary") = "M" Then
                    ' Splits the minutes into days-hours:minutes using the per-day minute base.
                    ' For example, with a base of 480, L1 = 1000 gives 1000\480 = 2 days, and the
                    ' remaining 40 minutes give 40\60 = 00 hours and 40 minutes, so the text is
                    ' "2-00:40".
                    ABS = dr("L1") \ LoginTime.HP_M & "-" & Format((dr("L1") Mod LoginTime.HP_M) \ 60, "00") & ":" & Format((dr("L1") Mod LoginTime.HP_M) Mod 60, "00")

                    ' This is the pay per leave minute: salary / working-day base / minutes per
                    ' day. For example, 15000/30/480 ≈ 1.0417, so 1000 minutes pay about 1041.67.
                    ' The run does not start with an empty, zero or non-numeric base.
                    SSum = (Val(dr("Salary") & "") / Val(txtDaypermonth.Text & "") / LoginTime.HP_M)

                Else

                    ' Salary types other than "M" use the HP_D minute base for both the text and
                    ' the rate.
                    ABS = dr("L1") \ LoginTime.HP_D & "-" & Format((dr("L1") Mod LoginTime.HP_D) \ 60, "00") & ":" & Format((dr("L1") Mod LoginTime.HP_D) Mod 60, "00")

                    SSum = (Val(dr("Salary") & "") / Val(txtDaypermonth.Text & "") / LoginTime.HP_D)

                End If

                ' Each person is inserted in a separate transaction. A failed insert is rolled
                ' back and listed at the end instead of the done message.
                Save_Data(dr("PersonID"), dr("L1") * SSum, ABS)

                '----------------------------------

            Next
        End If

        ' Reloads the stored table so the grid shows what was just inserted.
        LoadData()
        ' SaveErr gathers failures from both Del_Data and Save_Data during this run.
        If SaveErr <> "" Then
            MessageBox.Show(SaveErr, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show(TMsg.เสร็จเรียบร้อย)
        End If

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    Sub LoadData()


        Dim strS1 As String
        Try
            ds_Table.Tables("TAP_LerCALSUMLeave").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Year and month are compared as quoted text, in the same form that Save_Data and Del_Data
        ' write and match.
        strS1 = "  Where  (TAP_LerCALSUMLeave.Y_Sum='" & ccmYear.Value.Year & "' and TAP_LerCALSUMLeave.M_sum='" & mccMonth.Value & "')" & _
                " and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"
        '----------------------------------------------------------------
        sqlStr = LoginTime.sqlPersonName & " ,TAP_LerCALSUMLeave.*  ,1 as ck1 " & LoginTime.sqlForm & _
            "  INNER JOIN TAP_LerCALSUMLeave ON PNT_Person.PersonID = TAP_LerCALSUMLeave.PersonID " & strS1 & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_LerCALSUMLeave", False)

        ' Binding the grid to this table is what lets Button2 find the rows the user edited.
        gexPerson.SetDataBinding(ds_Table, "TAP_LerCALSUMLeave")
    End Sub


    ''' <summary>
    ''' M is the money amount, written with the CkDigi format. ABS is the days-hours:minutes text,
    ''' and it is stored as a string in SumLeave.
    ''' </summary>
    Sub Save_Data(ByVal PersonID As Double, ByVal M As Double, ByVal ABS As String)
        cExecute = New connExecute("")
        Try

            cmdsqlStr = " INSERT INTO TAP_LerCALSUMLeave(PersonID,Y_Sum,M_Sum,Sum_Bath,SumLeave)  VALUES(" & PersonID & ",'" & _
                       ccmYear.Value.Year & "','" & _
                       mccMonth.Value & "'," & _
                       Format(M, CkDigi) & ",'" & _
                       ABS & "')"

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            '--------------------

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            ' The person ID is prefixed to the error so that the final message shows which people
            ' were not saved.
            SaveErr &= PersonID & " : " & ex.Message & vbCrLf
        End Try
    End Sub

    ''' <summary>
    ''' Removes every stored row for the chosen year and month in a single transaction. A failure is
    ''' rolled back and its message is added to SaveErr.
    ''' </summary>
    Sub Del_Data()
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "Delete TAP_LerCALSUMLeave  Where Y_Sum='" & ccmYear.Value.Year & "' and M_Sum ='" & mccMonth.Value & "'"
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            '--------------------

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            SaveErr &= ex.Message & vbCrLf
        End Try
    End Sub

    Private Sub frmSumIncom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The month list has to be loaded into ds_Table before the combo can bind to it.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ' Both ends of the date range and the target year start at today.
        CalendarCombo1.Value = Now
        CalendarCombo2.Value = Now
        ccmYear.Value = Now
    End Sub

    ''' <summary>
    ''' Closing the month list reloads the grid for the newly chosen month.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        LoadData()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New FrmSenTopayroll
        ' Nothing is sent without a chosen month, because the month text is passed on as M_.
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        ' The caller passes case 4 and an empty Wh to the transfer form.
        f.Case_ = 4
        f.Wh = ""
        f.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Commits pending grid edits into the dataset, so the row states below reflect them.
        gexPerson.UpdateData()

        '---------- บันทึกแก้ไขข้อมูล  ************************************************
        Dim dv As New DataView(ds_Table.Tables("TAP_LerCALSUMLeave"))

        ' Keeps only the rows the user changed. With no edits, the method returns before asking
        ' anything.
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count = 0 Then
            Exit Sub
        End If

        ' The second button, No, is the default.
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else

            ' Each edited row is updated in its own transaction, and only Sum_Bath is written. The
            ' key uses the row's own stored year and month, not the controls.
            For i As Integer = 0 To dv.Count - 1
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update TAP_LerCALSUMLeave  set  Sum_Bath=?   Where PersonID =" & dv(i)("PersonID") & " and  Y_Sum=? and M_Sum =?"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Fills the ? placeholders with the edited amount, then the row's own year and month.
                cExecute.sqlParameter_Value("@p1", "DO", dv(i)("Sum_Bath"))
                cExecute.sqlParameter_Value("@p2", "I", dv(i)("Y_Sum"))
                cExecute.sqlParameter_Value("@p3", "I", dv(i)("M_Sum"))

                '------------------------
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            Next
            ' Marks every row as unchanged, so the next save does not send the same edits again.
            ds_Table.Tables("TAP_LerCALSUMLeave").AcceptChanges()
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub
End Class
