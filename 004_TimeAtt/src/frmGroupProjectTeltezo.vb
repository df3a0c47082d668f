' Maintains the TAM_GroupProduct1 records shown in the Janus grid G1. On load, one shared DataSet
' is filled with the distinct Purchaser and Owner values for the combo boxes and with the grid
' rows, and tmpID tracks the current row's TAM_GroupProduct1ID. Button1 opens the entry panels and
' Button5 inserts a row and reloads the grid. Button2 deletes the selected row only when no
' TAP_WorkPigeon row refers to it. Grid edits are checked in UpdatingRecord and written back in
' RecordUpdated, and CheckBox1 chooses whether rows with a true Status are listed.
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.GridEX
Public Class frmGroupProjectTeltezo

    ''' <summary>
    ''' Button1 sets this to "1", and Button5 inserts only when it equals "1".
    ''' </summary>
    Private Ckadd As String

    ''' <summary>
    ''' Holds every table this form loads: "Purchaser", "Owner", "TAM_GroupProduct1" and "ck". Each
    ''' loader clears its own table before refilling it.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_G1 As New Mydata(adoConn, "", "")
    Private da_G2 As New Mydata(adoConn, "", "")
    Private da_G3 As New Mydata(adoConn, "", "")
    Private da_GExport As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Id of the current grid row, or 0 when TAM_GroupProduct1 has no rows; CkloadData sets it.
    ''' </summary>
    Private tmpID As Double

    ''' <summary>
    ''' Closing is cancelled when G1.UpdateData returns False, so an edit that fails to commit keeps
    ''' the form open.
    ''' </summary>
    Private Sub frmGroupProject_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not G1.UpdateData Then
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub frmGroupProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Rows whose Status equals True are painted red. The condition is added once, before
        ' binding, so it applies to every later reload.
        Dim cfc As New GridEXFormatCondition(G1.RootTable.Columns("Status"), ConditionOperator.Equal, True)
        cfc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        G1.RootTable.FormatConditions.Add(cfc)
        ' The order matters: CkloadData reads the TAM_GroupProduct1 table, which only exists after
        ' LoadG1 has filled it.
        Call LoadCombo()
        tmpID = 0

        Call LoadG1()
        Call CkloadData()
    End Sub
    Sub LoadCombo()
        Purchaser.Items.Clear()
        ' On the first call the table does not exist yet, so Tables returns Nothing, Clear throws
        ' and the exception is ignored.
        Try
            ds_Table.Tables("Purchaser").Clear()
        Catch ex As Exception

        End Try


        sqlStr = " SELECT  distinct Purchaser  From TAM_GroupProduct1 Order by Purchaser "
        da_G1.GetDataset(ds_Table, sqlStr, "Purchaser", False)

        For Each dr As DataRow In ds_Table.Tables("Purchaser").Rows
            ' Appending "" turns DBNull into an empty string, so NULL and blank purchasers both
            ' add no item.
            If dr("Purchaser") & "" <> "" Then
                Purchaser.Items.Add(dr("Purchaser") & "")
            End If
        Next


        Owner.Items.Clear()
        Try
            ds_Table.Tables("Owner").Clear()
        Catch ex As Exception

        End Try


        sqlStr = " SELECT  distinct Owner  From TAM_GroupProduct1 Order by Owner "
        da_G1.GetDataset(ds_Table, sqlStr, "Owner", False)

        For Each dr As DataRow In ds_Table.Tables("Owner").Rows
            If dr("Owner") & "" <> "" Then
                Owner.Items.Add(dr("Owner") & "")
            End If
        Next

    End Sub
    Private Sub LoadG1()
        Try
            ds_Table.Tables("TAM_GroupProduct1").Clear()
        Catch ex As Exception

        End Try
        ' When the box is unchecked, only rows with Status 0 or NULL are listed. The red Status
        ' format from Load therefore shows only while the box is checked.
        If CheckBox1.Checked Then
            sqlStr = " SELECT  * From TAM_GroupProduct1 "
        Else
            sqlStr = " SELECT  * From TAM_GroupProduct1  WHERE (Status = 0) OR  (Status IS NULL)  "
        End If

        da_G1.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)
        G1.SetDataBinding(ds_Table, "TAM_GroupProduct1")

    End Sub

    Private Sub G1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.SelectionChanged
            Call CkloadData()
    End Sub

    Private Sub CkloadData()

        ' Relies on LoadG1 having run first; otherwise Tables returns Nothing and Rows throws.
        If ds_Table.Tables("TAM_GroupProduct1").Rows.Count > 0 Then
            tmpID = da_G1.DS_GetColum(Me, ds_Table, "TAM_GroupProduct1ID", "TAM_GroupProduct1")
        Else
            tmpID = 0
        End If

    End Sub
    ''' <summary>
    ''' Clears code and name, shows both entry panels and hides Add and Delete, so nothing else
    ''' starts during entry.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = ""

        TextBox2.Text = ""

        GroupBox2.Visible = True
        GroupBox1.Visible = True

        Button1.Visible = False

        Button2.Visible = False
        Label2.Text = "กลุ่มงาน"
        Ckadd = "1"

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Code and name are both required. If either is blank, a warning is shown and the panels
        ' stay open.
        If TextBox1.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Return
        End If

        If TextBox2.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Return
        End If

        If Ckadd = "1" Then
            cExecute = New connExecute("")
            ' Text values are quoted with single quotes doubled. TotalWeight goes through Val, so
            ' "12.5kg" gives 12.5 and a non-numeric entry gives 0. PO_Date is the only ?
            ' placeholder and is filled from the date picker below.
            cmdsqlStr = "Insert into  TAM_GroupProduct1(Code_,NameProduct,PO_No, PO_Date, Purchaser, Owner, Work_Description, Total_Weight, Delivery_Time, Ref_Quotation, Plant_Location, Factory) Values('" & _
                 TextBox1.Text.Replace("'", "''") & "','" & _
                 TextBox2.Text.Replace("'", "''") & "','" & _
                 PoNo.Text.Trim.Replace("'", "''") & "', ?, '" & _
                 Purchaser.Text.Trim.Replace("'", "''") & "', '" & _
                 Owner.Text.Trim.Replace("'", "''") & "', '" & _
                 WorkDescription.Text.Trim.Replace("'", "''") & "', " & Val(TotalWeight.Text) & ", '" & _
                 Delivery_Time.Text.Trim.Replace("'", "''") & "', '" & _
                 RefQuotation.Text.Trim.Replace("'", "''") & "', '" & _
                 PlantLocation.Text.Trim.Replace("'", "''") & "', '" & _
                 Factory.Text.Trim.Replace("'", "''") & "')"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "D", PO_Date.Value)
            cExecute.ExecuteNonQuery()

            ' Only the grid is reloaded, so a new Purchaser or Owner is not in the combo lists
            ' until LoadCombo runs again.
            Call LoadG1()
        End If

        ' The panels close and the buttons return even when Ckadd is not "1".
        GroupBox2.Visible = False
        GroupBox1.Visible = False


        Button1.Visible = True

        Button2.Visible = True
    End Sub

    ''' <summary>
    ''' Cancels entry without saving. Typed values stay in the fields until Button1 clears the code
    ''' and name.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = False


        Button1.Visible = True

        Button2.Visible = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Wrapping in "" gives an empty string when no row is selected, which leads to the prompt
        ' below.
        Dim msg As String = "" & G1.GetValue("tam_groupproduct1id") & ""
        If msg.Trim = "" Then
            MsgBox("กรุณาเลือกข้อมูลก่อน", vbExclamation)
            Return
        End If


        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception

        End Try

        ' Any TAP_WorkPigeon row with this id blocks the delete.
        sqlStr = " SELECT  * From TAP_WorkPigeon Where tam_groupproduct1id=" & G1.GetValue("tam_groupproduct1id")
        da_G3.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            MessageBox.Show(TMsg.ไม่สามารถลบได้ & "มีการใช้งานข้อมูล", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If


        If MessageBox.Show(msg & " " & TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            cExecute = New connExecute("")
            ' The delete runs inside a connExecute transaction that is committed right after
            ' ExecuteNonQuery.
            cExecute.BeginTransaction()
            cmdsqlStr = "delete TAM_GroupProduct1 where tam_groupproduct1id=" & G1.GetValue("tam_groupproduct1id")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            ' Reload before CkloadData, so tmpID points at a row that still exists, or is 0.
            Call LoadG1()
            Call CkloadData()
            MsgBox(TMsg.ลบข้อมูลเสร็จเรียบร้อย, MsgBoxStyle.Information)
        Else

            Return
        End If

    End Sub

    Private Sub G1_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles G1.UpdatingRecord
        ' Grid columns at positions 1 and 2 must not be blank. Cancelling keeps the edit pending
        ' in the grid.
        If ("" & G1.GetValue(1)).Trim = "" Then
            e.Cancel = True

            MessageBox.Show("รหัส ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf ("" & G1.GetValue(2)).Trim = "" Then
            e.Cancel = True
            MessageBox.Show("ชื่อ ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

    End Sub

    Private Sub G1_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.RecordUpdated
        Dim dsChanges As DataSet

        'Save to database

        Dim daChanges As DataTable = ds_Table.Tables("TAM_GroupProduct1").GetChanges(DataRowState.Modified)

        ' GetChanges returns Nothing when no row is Modified. Only modified rows are saved here,
        ' so added or deleted grid rows are not written by this handler.
        If daChanges Is Nothing Then
            Exit Sub
        End If

        ' The changes are a copy, renamed "update" and placed in their own DataSet for
        ' UpdateNoTry.
        daChanges.TableName = "update"
        dsChanges = New DataSet()
        dsChanges.Tables.Add(daChanges)
        Try
            da_G1.UpdateNoTry(dsChanges, "update")
            'ทำเพื่อให้ update มีผลต่อ DataRowState
            Dim rows As DataRow() = ds_Table.Tables("TAM_GroupProduct1").Select("", "", DataViewRowState.ModifiedCurrent)
            ' The update ran on the copy, so the original rows stay Modified. Accepting them stops
            ' the same rows from being sent again on the next RecordUpdated.
            For Each changedRow As DataRow In rows
                changedRow.AcceptChanges()
            Next
        Catch ex As Exception
            ' On failure the rows stay Modified and are sent again with the next saved edit.
            MsgBox("Error : " & ex.Message, vbExclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Same save pattern as G1_RecordUpdated, for table TAM_GroupProduct2 through da_G2. This one
    ''' has no Handles clause.
    ''' </summary>
    Private Sub G2_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dsChanges As DataSet

        'Save to database

        Dim daChanges As DataTable = ds_Table.Tables("TAM_GroupProduct2").GetChanges(DataRowState.Modified)

        If daChanges Is Nothing Then
            Exit Sub
        End If

        daChanges.TableName = "update"
        dsChanges = New DataSet()
        dsChanges.Tables.Add(daChanges)
        Try

            da_G2.UpdateNoTry(dsChanges, "update")
            'ทำเพื่อให้ update มีผลต่อ DataRowState
            Dim rows As DataRow() = ds_Table.Tables("TAM_GroupProduct2").Select("", "", DataViewRowState.ModifiedCurrent)
            For Each changedRow As DataRow In rows
                changedRow.AcceptChanges()
            Next


        Catch ex As Exception
            MsgBox("Error : " & ex.Message, vbExclamation)
        End Try

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Closing raises FormClosing, which can still cancel if a grid edit fails to commit.
        Close()
    End Sub

    Private Sub G1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles G1.FormattingRow

    End Sub

    Private Sub G2_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each toggle reloads the grid with the matching Status filter.
        Call LoadG1()

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
