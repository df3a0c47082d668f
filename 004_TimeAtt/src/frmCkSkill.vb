''' <summary>
''' Lists people's date ranges from Tmp_SkillMelveNia, joined to PNT_Person for name and code, in
''' grid G1. The caller can set PersonID before the form loads to show one person, or use 0 to show
''' everyone. The user can delete the selected row's range, or add a new range for PersonID using
''' the two date pickers in GroupBox1. Each change runs in its own connExecute transaction, and
''' PNT_Person then rebinds the grid.
''' </summary>
Public Class frmCkSkill

    ''' <summary>
    ''' Holds the "PNT_Person" table that G1 is bound to, and is refilled on every reload.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_G1 As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' A value of 0 lists every person and hides the add button; any other value filters the query
    ''' and becomes the key for new rows.
    ''' </summary>
    Public PersonID As String
    Private Sub PNT_Person()
        Try
            ' On the first load the table does not exist yet, so the failing Clear is swallowed;
            ' later calls empty it before it is refilled.
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try
        ' With 0 there is no single person to add a range for, so Button4, which opens the add
        ' panel, is hidden.
        If PersonID = 0 Then
            Button4.Visible = False
            sqlStr = "  SELECT   PNT_Person.FnameT + ' '+  PNT_Person.LnameT  as Name , Tmp_SkillMelveNia.DateS, Tmp_SkillMelveNia.DateE, PNT_Person.PersonCode, PNT_Person.PersonID  FROM  PNT_Person INNER JOIN  Tmp_SkillMelveNia ON PNT_Person.PersonID = Tmp_SkillMelveNia.PersonID  order by PNT_Person.PersonCode  "
        Else
            sqlStr = "  SELECT   PNT_Person.FnameT + ' '+  PNT_Person.LnameT  as Name , Tmp_SkillMelveNia.DateS, Tmp_SkillMelveNia.DateE, PNT_Person.PersonCode, PNT_Person.PersonID  FROM  PNT_Person INNER JOIN  Tmp_SkillMelveNia ON PNT_Person.PersonID = Tmp_SkillMelveNia.PersonID   Where PNT_Person.PersonID=" & PersonID & " order by PNT_Person.PersonCode "
        End If

        da_G1.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        G1.SetDataBinding(ds_Table, "PNT_Person")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub frmCkSkill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call PNT_Person()
        ccb_S1.Value = Now
        ccb_S2.Value = Now
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The row to delete is matched on PersonID plus both dates from G1's current row; the grid
        ' reloads whether or not the user confirms.
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Delete From Tmp_SkillMelveNia Where  PersonID=?  and DateS=?  and DateE=?"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", G1.GetValue("PersonID"))
            cExecute.sqlParameter_Value("@p2", "D", CDate(G1.GetValue("DateS")))
            cExecute.sqlParameter_Value("@p3", "D", CDate(G1.GetValue("DateE")))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        End If
        Call PNT_Person()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GroupBox1.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GroupBox1.Visible = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO Tmp_SkillMelveNia(PersonID,DateS,DateE) VALUES(?,?,?)"
            cExecute.sqlStr = cmdsqlStr

            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", PersonID)
            ' .Date drops the time of day that Now put into the pickers at load, so only whole
            ' days are stored.
            cExecute.sqlParameter_Value("@p2", "D", ccb_S1.Value.Date)
            cExecute.sqlParameter_Value("@p3", "D", ccb_S2.Value.Date)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On failure the transaction is rolled back, the error is shown, and the method leaves
            ' without reloading the grid.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        MsgBox("บันทึกเรียบร้อย", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
        GroupBox1.Visible = False
        Call PNT_Person()
    End Sub
End Class
