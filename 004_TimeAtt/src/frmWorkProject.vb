''' <summary>
''' Shows the TAM_GroupProduct1 project records in grid G1. Users can add a record through an entry
''' panel, edit rows directly in the grid, and delete a row only when no TAP_WorkPigeon row refers
''' to it. Every query fills a named table in the shared ds_Table. On load, the form fills the
''' Purchaser and Owner lists, binds the grid, then records the selected row's id in tmpID. In-grid
''' edits are validated in UpdatingRecord and written back in RecordUpdated. Closing is blocked
''' while the grid cannot commit its current edit.
''' </summary>
Public Class frmWorkProject
    ''' <summary>
    ''' Button1 sets this to "1" and Button5 inserts only when it equals "1", so Save does nothing
    ''' to the database unless Add was pressed first.
    ''' </summary>
    Dim Ckadd As String
    ''' <summary>
    ''' Each query clears and refills its own named table here (Purchaser, Owner, TAM_GroupProduct1,
    ''' ck), so repeated loads replace rows rather than append them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_G1 As New Mydata(adoConn, "", "")
    Dim da_G2 As New Mydata(adoConn, "", "")
    Dim da_G3 As New Mydata(adoConn, "", "")
    Dim da_GExport As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds the TAM_GroupProduct1ID of the current grid row, or 0 when the grid table has no rows.
    ''' </summary>
    Dim tmpID As Double

    Private Sub frmGroupProject_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If the grid cannot commit a pending row edit, for example because UpdatingRecord
        ' cancelled it over a blank column, the form stays open so the edit is not silently
        ' dropped.
        If G1.UpdateData = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub frmGroupProject_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Rows whose Status is True get a red background; they only appear when CheckBox1 shows
        ' every record.
        Dim gs As Janus.Windows.GridEX.GridEXFormatCondition = New Janus.Windows.GridEX.GridEXFormatCondition(G1.RootTable.Columns("Status"), Janus.Windows.GridEX.ConditionOperator.Equal, True)
        gs.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        G1.RootTable.FormatConditions.Add(gs)

        Call LoadCombo()
        tmpID = 0
        Call LoadG1()
        Call CkloadData()

    End Sub

    Sub LoadCombo()
        Purchaser.Items.Clear()
        Try
            ' On the first call the table does not exist yet, so Tables("Purchaser") is Nothing
            ' and Clear throws; the empty Catch ignores that case.
            ds_Table.Tables("Purchaser").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  distinct Purchaser  From TAM_GroupProduct1 Order by Purchaser "
        da_G1.GetDataset(ds_Table, sqlStr, "Purchaser", False)
        For Each drBank As DataRow In ds_Table.Tables("Purchaser").Rows
            ' Appending "" turns DBNull into an empty string, so null and blank purchasers are
            ' both left out of the list.
            If drBank("Purchaser") & "" <> "" Then
                Purchaser.Items.Add(drBank("Purchaser") & "")
            End If
        Next
        Owner.Items.Clear()
        Try
            ds_Table.Tables("Owner").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT  distinct Owner  From TAM_GroupProduct1 Order by Owner "
        da_G1.GetDataset(ds_Table, sqlStr, "Owner", False)
        For Each drBank As DataRow In ds_Table.Tables("Owner").Rows
            If drBank("Owner") & "" <> "" Then
                Owner.Items.Add(drBank("Owner") & "")
            End If
        Next

    End Sub
    Private Sub LoadG1()
        Try
            ds_Table.Tables("TAM_GroupProduct1").Clear()
        Catch ex As Exception
        End Try
        ' Checked loads all records; unchecked keeps only rows whose Status is 0 or NULL.
        If CheckBox1.Checked = True Then
            sqlStr = " SELECT  * From TAM_GroupProduct1 "
        Else
            sqlStr = " SELECT  * From TAM_GroupProduct1  WHERE (Status = 0) OR  (Status IS NULL)  "
        End If

        da_G1.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)
        G1.SetDataBinding(ds_Table, "TAM_GroupProduct1")
    End Sub

    Private Sub G1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.SelectionChanged
        CkloadData()
    End Sub

    Private Sub CkloadData()
        If ds_Table.Tables("TAM_GroupProduct1").Rows.Count > 0 Then
            ' Reads the id column from the grid table's current row; with zero rows the lookup is
            ' skipped and tmpID falls back to 0.
            tmpID = CDbl(da_G1.DS_GetColum(Me, ds_Table, "TAM_GroupProduct1ID", "TAM_GroupProduct1"))
        Else
            tmpID = 0
        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        ' Opens both entry panels and hides Add and Delete until Save or Cancel restores them.
        GroupBox2.Visible = True
        GroupBox1.Visible = True
        Button1.Visible = False
        Button2.Visible = False
        Ckadd = "1"

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Code and name are both required before anything is written.
        If TextBox1.Text.Trim() = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Exit Sub
        End If
        If TextBox2.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Exit Sub
        End If
        If Ckadd = "1" Then
            cExecute = New connExecute("")
            ' PO_Date goes in through the single "?" placeholder, bound as a date below. Text
            ' values are embedded with single quotes doubled, so O'Neil becomes O''Neil. Val reads
            ' the leading number of TotalWeight, so "12.5kg" gives 12.5 and empty text gives 0.
            cmdsqlStr = "Insert into  TAM_GroupProduct1(Code_,NameProduct,PO_No, PO_Date, Purchaser, Owner, Work_Description, Total_Weight, Delivery_Time, Ref_Quotation, Plant_Location, Factory) Values('" &
                        TextBox1.Text.Replace("'", "''") & "','" &
                         TextBox2.Text.Replace("'", "''") & "','" &
                          PoNo.Text.Trim.Replace("'", "''") & "', ?, '" &
            Purchaser.Text.Trim.Replace("'", "''") & "', '" &
             Owner.Text.Trim.Replace("'", "''") & "', '" &
        WorkDescription.Text.Trim.Replace("'", "''") & "', " &
              Val(TotalWeight.Text) & ", '" &
        Delivery_Time.Text.Trim.Replace("'", "''") & "', '" &
        RefQuotation.Text.Trim.Replace("'", "''") & "', '" &
         PlantLocation.Text.Trim.Replace("'", "''") & "', '" &
         Factory.Text.Trim.Replace("'", "''") & "')"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "D", PO_Date.Value)
            cExecute.ExecuteNonQuery()
            ' Reloads the grid so the new row, with its database-assigned id, appears.
            LoadG1()
        End If
        GroupBox2.Visible = False
        GroupBox1.Visible = False
        Button1.Visible = True
        Button2.Visible = True
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = False
        Button1.Visible = True
        Button2.Visible = True

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim RID As String = G1.GetValue("tam_groupproduct1id") & ""
        If RID.Trim = "" Then
            MsgBox("กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception
        End Try
        ' Any TAP_WorkPigeon row pointing at this id blocks the delete, so referenced projects are
        ' never removed.
        sqlStr = " SELECT  * From TAP_WorkPigeon Where tam_groupproduct1id=" & G1.GetValue("tam_groupproduct1id")
        da_G3.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            MessageBox.Show(TMsg.ไม่สามารถลบได้ & "มีการใช้งานข้อมูล", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(RID & " " & TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The delete runs inside a transaction. Afterwards LoadG1 and CkloadData refresh both
            ' the grid and tmpID, so tmpID never keeps the deleted id.
            cmdsqlStr = "delete TAM_GroupProduct1 where tam_groupproduct1id=" & G1.GetValue("tam_groupproduct1id")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            Call LoadG1()
            Call CkloadData()
            MsgBox(TMsg.ลบข้อมูลเสร็จเรียบร้อย, MsgBoxStyle.Information)
        End If

    End Sub
    Private Sub G1_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles G1.UpdatingRecord
        ' Columns at index 1 and 2 (code and name) must not be blank; cancelling keeps the row in
        ' edit mode, which is also what makes UpdateData fail on close.
        If (G1.GetValue(1) & "").Trim() = "" Then
            e.Cancel = True
            MessageBox.Show("รหัส ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If (G1.GetValue(2) & "").Trim() = "" Then
            e.Cancel = True
            MessageBox.Show("ชื่อ ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub
    Private Sub G1_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.RecordUpdated
        ' GetChanges returns Nothing when no row is Modified, which ends the handler. Otherwise
        ' only the modified rows are copied into a new dataset under the name "update" and saved
        ' through UpdateNoTry.
        Dim dtTmp As DataTable = ds_Table.Tables("TAM_GroupProduct1").GetChanges(DataRowState.Modified)
        If dtTmp Is Nothing Then
            Exit Sub
        End If
        dtTmp.TableName = "update"
        Dim ds As New DataSet

        ds.Tables.Add(dtTmp)
        Try
            da_G1.UpdateNoTry(ds, "update")
            ' After a successful save, AcceptChanges on the original rows marks them unchanged so
            ' the next edit does not send them again. If the save throws, they stay Modified and
            ' will be retried with the next update.
            Dim drTmp() As DataRow = ds_Table.Tables("TAM_GroupProduct1").Select("", "", DataViewRowState.ModifiedCurrent)
            Dim dr As DataRow
            For Each dr In drTmp
                dr.AcceptChanges()
            Next
        Catch ex As Exception
            MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub G2_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same save sequence as G1_RecordUpdated, applied to a TAM_GroupProduct2 table through
        ' da_G2.
        Dim dtTmp As DataTable = ds_Table.Tables("TAM_GroupProduct2").GetChanges(DataRowState.Modified)
        If dtTmp Is Nothing Then
            Exit Sub
        End If
        dtTmp.TableName = "update"
        Dim ds As New DataSet
        ds.Tables.Add(dtTmp)
        Try
            da_G2.UpdateNoTry(ds, "update")
            Dim drTmp() As DataRow = ds_Table.Tables("TAM_GroupProduct2").Select("", "", DataViewRowState.ModifiedCurrent)
            Dim dr As DataRow
            For Each dr In drTmp
                dr.AcceptChanges()
            Next
        Catch ex As Exception
            MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Toggling the filter reloads the grid with or without the closed (non-zero Status)
        ' records.
        LoadG1()
    End Sub
End Class
