''' <summary>
''' Form that lists one person's maternity-leave records, selected by IDEmp, and lets the user add
''' or delete them. IDEmp must be set before the form loads, because loading queries by it. LHD
''' refills the HDEmp table that the grid is bound to. Both buttons call LHD after writing, so the
''' grid shows the database's current state. Writes run inside connExecute transactions with
''' positional parameters, and CkShow is True only between Load and Closed.
''' </summary>
Public Class frmMaternity_leave
    Public IDEmp As Double
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Public CkShow As Boolean = False

    Private Sub AddConditionalFormatting()

        ' Rows whose CKDel is True get bold red text, and the second condition on the same column
        ' adds strikeout.
        Dim F1 As New Janus.Windows.GridEX.GridEXFormatCondition(gexPerson.RootTable.Columns("CKDel"), Janus.Windows.GridEX.ConditionOperator.Equal, True)
        F1.FormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        F1.FormatStyle.ForeColor = Color.Red
        gexPerson.RootTable.FormatConditions.Add(F1)
        F1 = New Janus.Windows.GridEX.GridEXFormatCondition(gexPerson.RootTable.Columns("CKDel"), Janus.Windows.GridEX.ConditionOperator.Equal, True)


        F1.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        F1.FormatStyle.ForeColor = Color.Red
        gexPerson.RootTable.FormatConditions.Add(F1)
    End Sub
    Public Sub LHD()
        Try
            ' On the first call the HDEmp table does not exist yet, so Clear throws and the empty
            ' Catch lets the query below create it.
            ds_Table.Tables("HDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Newest dates come first, and rows with CKDel set are still returned so the formatting
        ' can mark them.
        sqlStr = "SELECT TAP_Maternity_leave.* " & _
                " FROM  TAP_Maternity_leave Where  personID =" & IDEmp & " Order By DateH_ Desc "

        da_Table.GetDataset(ds_Table, sqlStr, "HDEmp", False)

    End Sub
    Public Sub Lang_()
        If Lang = "E" Then
        Else

        End If
    End Sub
    Private Sub frmMaternity_leave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Lang_()
        AddConditionalFormatting()
        LHD()
        ' Binding happens after LHD so the HDEmp table already exists in the dataset.
        gexPerson.SetDataBinding(ds_Table, "HDEmp")
        ' The entry date defaults to today.
        ccb2.Value = Now
        CkShow = True
    End Sub
    ' Remove record in the source data
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' An empty list leaves nothing to delete, but the grid is not refreshed either.
        If ds_Table.Tables("HDEmp").Rows.Count <= 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The row is matched by person and date, not by a row ID, so every record for this
                ' person on that date is removed.
                cmdsqlStr = "Delete from TAP_Maternity_leave  Where personID=?   and   DateH_=?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The ? markers are positional, so the parameters must be added in the same order
                ' as in the SQL.
                cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
                ' The key date comes from the grid's current row, with its time part dropped.
                cExecute.sqlParameter_Value("@P2", "D", CDate(gexPerson.GetValue("DateH_")).Date)
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Any failure rolls back and shows the error, and the list is still reloaded.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            cExecute.Close()
        End If
        ' The reload runs even if the user cancels or the delete fails.
        LHD()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' An empty note cancels the save without a message.
        If txtNote.Text = "" Then Exit Sub
        Try
            ds_Table.Tables("CkEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' The duplicate check looks only for non-deleted rows (CKDel=0), so a deleted record on
        ' the same date does not block a new one.
        sqlStr = "SELECT TAP_Maternity_leave.* " & _
                " FROM  TAP_Maternity_leave Where  DateH_='" & _
        M_Num.ConvertDate(ccb2.Value.Date) & "'  and    CKDel=0 and      personID =" & IDEmp & "  "

        da_.GetDataset(ds_Table, sqlStr, "CkEmp", False)

        ' If a live record already exists for that date, the user sees an error and nothing is
        ' inserted.
        If ds_Table.Tables("CkEmp").Rows.Count > 0 Then
            MessageBox.Show("มีการบันทึกการตั้งครรภ์ ในวันที่นี้แล้ว", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' Insert record into Database 
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " insert into   TAP_Maternity_leave(PersonID,DateH_,Note_,CKDel,UserAddDatd)" & _
                           " values(?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
                cExecute.sqlParameter_Value("@P2", "D", ccb2.Value.Date)
                cExecute.sqlParameter_Value("@P3", "NV", txtNote.Text)
                ' New records start as not deleted and store the logged-in user.
                cExecute.sqlParameter_Value("@P4", "B", 0)
                cExecute.sqlParameter_Value("@P5", "NV", M_Declared.LoginTime.L_User)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            cExecute.Close()
        End If
        LHD()
    End Sub

    Private Sub frmMaternity_leave_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CkShow goes back to False so other code can tell the form is no longer open.
        CkShow = False

    End Sub
End Class
