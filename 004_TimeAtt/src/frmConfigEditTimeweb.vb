''' <summary>
''' Lists and adds lock-date records for the logged-in company in TAM_ConFigEditTimeWeb. On load the
''' form sets the picker to now, adds a grid format rule, and loads the 50 newest rows. Saving
''' inserts the chosen date, user and timestamp in a transaction, then reloads the grid so the new
''' row appears.
''' </summary>
Public Class frmConfigEditTimeweb
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Sub GetData()
        ds_Table = New DataSet
        ' Sorting by ID_ descending with top 50 means only the 50 highest IDs for this company are
        ' shown.
        sqlStr = " select top 50 * from  TAM_ConFigEditTimeWeb  Where ID_Company= " & LoginTime.ID_Company & "  order by ID_ DESC "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigEditTimeWeb", False)
        ' Binding a fresh DataSet replaces the grid contents rather than appending to them.
        gex.SetDataBinding(ds_Table, "TAM_ConFigEditTimeWeb")
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            cmdsqlStr = " insert into TAM_ConFigEditTimeWeb (Date_LockProcess,UserSave,ID_Company) values(?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Only the date part of the picker value is stored.
            cExecute.sqlParameter_Value("@P1", "D", ccbStart.Value.Date)
            ' UserSave holds the user name followed by the current date and time as one text
            ' value.
            cExecute.sqlParameter_Value("@P2", "NV", LoginTime.L_User & " " & Now)
            cExecute.sqlParameter_Value("@P3", "NM", LoginTime.ID_Company)

            cExecute.Transaction()

            cExecute.ExecuteNonQuery()

            cExecute.Commit()


        Catch ex As Exception
            ' On any error the insert is rolled back and the sub exits, so neither the success
            ' message nor the reload runs.
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub

        End Try


        MessageBox.Show("บันทึกเสร็จเรียบร้อย")

        GetData()
    End Sub

    Private Sub frmConfigEditTimeweb_Load(sender As Object, e As EventArgs) Handles Me.Load
        ccbStart.Value = Now
        AddConditionalFormatting()
        GetData()
        If LoginTime.TypeProcess = 70 Then
            Me.Text = "กำหนดวันที่ห้ามแก้ไขกะงานย้อนหลัง"
        End If
    End Sub
    Private Sub AddConditionalFormatting()
        ' Rows whose P_ID equals 1 are drawn in red with strikeout.
        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition = New Janus.Windows.GridEX.GridEXFormatCondition(gex.RootTable.Columns("P_ID"), Janus.Windows.GridEX.ConditionOperator.Equal, 1)
        fc.FormatStyle.FontStrikeout = Janus.Windows.GridEX.TriState.True
        fc.FormatStyle.ForeColor = Color.Red
        gex.RootTable.FormatConditions.Add(fc)
    End Sub
End Class
