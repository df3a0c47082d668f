''' <summary>
''' Form that loads the single ID=1 row of day-range settings for three leave kinds into text boxes
''' and saves edits back. Load fills the shared dataset ds_Table through da_Table. The save button
''' then writes the box values into that same row and pushes it back, so saving depends on Load
''' having filled the table first.
''' </summary>
Public Class Frm_PelrarenES
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Frm_Pelraren_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' On a reload this empties the earlier rows so they don't pile up. On first load the
            ' table doesn't exist yet, and the resulting exception is ignored.
            ds_Table.Tables("TAM_ApproveLeaveLevel_Pelraren").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT  * From TAM_ApproveLeaveLevel_Pelraren  Where ID=1 "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ApproveLeaveLevel_Pelraren", False)
        ' Only row 0 is read, so this assumes the query returned at least one row.
        Dim row_Table As DataRow = ds_Table.Tables("TAM_ApproveLeaveLevel_Pelraren").Rows(0)
        ' Each text box shows the column of the same name, converted to text implicitly.
        BeforeVocation_DayFrom1.Text = row_Table("BeforeVocation_DayFrom1")
        BeforeVocation_DayFrom2.Text = row_Table("BeforeVocation_DayFrom2")
        BeforeVocation_DayTo1.Text = row_Table("BeforeVocation_DayTo1")
        BeforeVocation_DayTo2.Text = row_Table("BeforeVocation_DayTo2")


        LeaveBirth_DayFrom1.Text = row_Table("LeaveBirth_DayFrom1")
        LeaveBirth_DayTo1.Text = row_Table("LeaveBirth_DayTo1")
        LeaveBirth_DayFrom2.Text = row_Table("LeaveBirth_DayFrom2")
        LeaveBirth_DayTo2.Text = row_Table("LeaveBirth_DayTo2")

        LeaveMilitary_DayFrom1.Text = row_Table("LeaveMilitary_DayFrom1")
        LeaveMilitary_DayTo1.Text = row_Table("LeaveMilitary_DayTo1")
        LeaveMilitary_DayFrom2.Text = row_Table("LeaveMilitary_DayFrom2")
        LeaveMilitary_DayTo2.Text = row_Table("LeaveMilitary_DayTo2")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This edits the same row 0 that Load filled, so changes go back to the ID=1 record.
        Dim row_Table As DataRow = ds_Table.Tables("TAM_ApproveLeaveLevel_Pelraren").Rows(0)
        row_Table("BeforeVocation_DayFrom1") = BeforeVocation_DayFrom1.Text
        row_Table("BeforeVocation_DayFrom2") = BeforeVocation_DayFrom2.Text
        row_Table("BeforeVocation_DayTo1") = BeforeVocation_DayTo1.Text
        row_Table("BeforeVocation_DayTo2") = BeforeVocation_DayTo2.Text


        row_Table("LeaveBirth_DayFrom1") = LeaveBirth_DayFrom1.Text
        row_Table("LeaveBirth_DayTo1") = LeaveBirth_DayTo1.Text
        row_Table("LeaveBirth_DayFrom2") = LeaveBirth_DayFrom2.Text
        row_Table("LeaveBirth_DayTo2") = LeaveBirth_DayTo2.Text

        row_Table("LeaveMilitary_DayFrom1") = LeaveMilitary_DayFrom1.Text
        row_Table("LeaveMilitary_DayTo1") = LeaveMilitary_DayTo1.Text
        row_Table("LeaveMilitary_DayFrom2") = LeaveMilitary_DayFrom2.Text
        row_Table("LeaveMilitary_DayTo2") = LeaveMilitary_DayTo2.Text

        ' Ending the current edit commits pending changes so the update sees them.
        BindingContext(ds_Table, "TAM_ApproveLeaveLevel_Pelraren").EndCurrentEdit()
        ' The confirmation message is shown only if this call returns without throwing.
        da_Table.UpdateNoTry(ds_Table, "TAM_ApproveLeaveLevel_Pelraren")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
