' Stores two leave-type choices, and two approver names when case_ is 1, in a settings table that
' the form reads only the first row of. On load, the form tries to add the Approve and ckApprove
' columns and binds both combos to the leave list. It then fills the controls from the first
' stored row, or from LoginTime.Leave when the table is empty. Saving runs one update-or-insert
' statement in a transaction, rolls back on error and shows the failed SQL.
Imports Janus.Windows.GridEX
Public Class frmSetLeaveLanvebex
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Public case_ As Integer

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' This statement has no WHERE, so every row is updated; the load reads only the first
            ' row. If the table has no rows, one is inserted. Doubling single quotes keeps names
            ' with apostrophes inside the string literals.
            Dim names As String = ""
            If case_ = 1 Then names = " ,Approve ='" & TextBox1.Text.Replace("'", "''") & "' ,ckApprove ='" & TextBox2.Text.Replace("'", "''") & "'"
            ' Example: with L1 value 3, L2 value 5 and case_ 0, the update part reads "set L1=3 ,
            ' L2= 5", with the combo values concatenated directly. Only the insert part uses the
            ' four ? placeholders.
            cmdsqlStr = " if exists (select * from [TAM_setReportLanvebex]) update  [TAM_setReportLanvebex] set L1=" & mcc_Type_Leave.Value & " , L2= " & MultiColumnCombo1.Value & names & "  else insert into [TAM_setReportLanvebex] (L1,L2,Approve,ckApprove) values (?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The insert fills its placeholders by position, so these four calls must stay in the
            ' order L1, L2, Approve, ckApprove. When case_ is not 1 the boxes are empty, so a
            ' first insert stores empty names.
            cExecute.sqlParameter_Value("@p1", "I", mcc_Type_Leave.Value)
            cExecute.sqlParameter_Value("@p2", "I", MultiColumnCombo1.Value)
            cExecute.sqlParameter_Value("@p3", "V", TextBox1.Text)
            cExecute.sqlParameter_Value("@p4", "V", TextBox2.Text)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Exit Sub keeps the success message below from appearing unless Commit was reached.
            cExecute.Rollback()
            MsgBox("error:" & ex.Message & Chr(Keys.Return) & cmdsqlStr)
            Exit Sub
        End Try


        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    Private Sub frmSetLeaveLanvebex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'เพิ่มฟิล4ล

        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' If the column already exists, the ALTER throws and the empty Catch swallows it, so
            ' every load retries it and carries on.
            cmdsqlStr = "ALTER TABLE  TAM_setReportLanvebex  add Approve  varchar(200) null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
        End Try
        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            cmdsqlStr = "ALTER TABLE  TAM_setReportLanvebex  add ckApprove  varchar(200) null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
        End Try
        ds_Table.Clear()
        Reset()

        ds_Table = LoadTableMaster.TAM_Leave(ds_Table, da_Table)
        mcc_Type_Leave.SetDataBinding(ds_Table, "TAM_Leave")
        MultiColumnCombo1.SetDataBinding(ds_Table, "TAM_Leave")

        Try
            ' On the first load this table is not yet in the dataset, so the lookup yields Nothing
            ' and the resulting exception is ignored.
            ds_Table.Tables("TAM_setReportLanvebex").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " select * from TAM_setReportLanvebex  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_setReportLanvebex", False)
        If ds_Table.Tables("TAM_setReportLanvebex").Rows.Count > 0 Then
            ' Appending an empty string before Val turns a null column into 0 instead of throwing,
            ' so a null L1 sets the combo to 0.
            mcc_Type_Leave.Value = CDec(Val(ds_Table.Tables("TAM_setReportLanvebex").Rows(0)("L1") & ""))
            MultiColumnCombo1.Value = CDec(Val(ds_Table.Tables("TAM_setReportLanvebex").Rows(0)("L2") & ""))
            TextBox1.Text = Trim(ds_Table.Tables("TAM_setReportLanvebex").Rows(0)("Approve") & "")

            TextBox2.Text = Trim(ds_Table.Tables("TAM_setReportLanvebex").Rows(0)("ckApprove") & "")

        Else
            ' With no stored row, the combos take entries 2 and 3 of LoginTime.Leave, converted to
            ' strings.
            mcc_Type_Leave.Value = LoginTime.Leave(2) & ""
            MultiColumnCombo1.Value = LoginTime.Leave(3) & ""
            TextBox1.Text = ""
            TextBox2.Text = ""
        End If
        Call LoadLang()

        ' Unless case_ is 1, the name boxes are cleared and disabled, and a later save leaves the
        ' stored names as they are.
        If case_ <> 1 Then

            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox1.Enabled = False
            TextBox2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Captions change only when Lang is "E". Any other value leaves the designer text in place.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            Me.Text = "Set Leave"
            Button2.Text = "Close"
            Button1.Text = "Save"
            Label1.Text = "Leav 1"
            Label2.Text = "Leav 2"


        End If

    End Sub
    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
