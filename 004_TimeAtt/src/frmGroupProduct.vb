''' <summary>
''' Maintains a two-level grouping: parent rows in TAM_GroupProduct1 and child rows in
''' TAM_GroupProduct2, linked by TAM_GroupProduct1ID. On load it paints rows whose Status is True
''' red, loads the parents, then CkloadData loads the children of the current parent and stores that
''' parent's ID in tmpID, which the child insert and the parent delete depend on. Button1 or Button3
''' sets Ckadd, and that value decides which table Button5 inserts into. Edits made directly in the
''' grids are checked in UpdatingRecord and written back in RecordUpdated. A joined parent/child
''' view kept as TAM_GroupProduct3 feeds GridEX1 and the export dialog.
''' </summary>
Public Class frmGroupProduct
#Region "ประกาศตัวแปร"
    ''' <summary>
    ''' Set to "1" by Button1 (new parent) or "2" by Button3 (new child) and read by Button5; any
    ''' other value, including the initial Nothing, makes Button5 insert nothing but still close the
    ''' entry panel.
    ''' </summary>
    Dim Ckadd As String
    ''' <summary>
    ''' Shared by every loader, holding TAM_GroupProduct1, TAM_GroupProduct2, TAM_GroupProduct3 and
    ''' the scratch table "ck"; each loader clears its table before refilling so rows do not pile
    ''' up.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' One Mydata per table, all on adoConn; da_G1 and da_G2 are also used to write grid edits
    ''' back.
    ''' </summary>
    Dim da_G1 As New Mydata(adoConn, "", "")
    Dim da_G2 As New Mydata(adoConn, "", "")
    Dim da_G3 As New Mydata(adoConn, "", "")
    Dim da_GExport As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' ID of the current parent row, or 0 when there are no parents; changed only by Load and
    ''' CkloadData.
    ''' </summary>
    Dim tmpID As Double

#End Region
#Region "โหลดรายการ"

    ''' <summary>
    ''' Cancelling the close when a grid cannot commit its pending edit keeps that edit from being
    ''' dropped; because of OrElse, G2 is not asked to commit once G1 has failed.
    ''' </summary>
    Private Sub frmGroupProduct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If G1.UpdateData() = False OrElse G2.UpdateData() = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' tmpID is reset before loading, so it stays 0 until CkloadData finds a parent row.
    ''' </summary>
    Private Sub frmGroupProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition
        fc = New Janus.Windows.GridEX.GridEXFormatCondition(G1.RootTable.Columns("Status"), Janus.Windows.GridEX.ConditionOperator.Equal, True)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        G1.RootTable.FormatConditions.Add(fc)

        fc = New Janus.Windows.GridEX.GridEXFormatCondition(G2.RootTable.Columns("Status"), Janus.Windows.GridEX.ConditionOperator.Equal, True)
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        G2.RootTable.FormatConditions.Add(fc)

        tmpID = 0
        LoadG1()
        CkloadData()
    End Sub
    Private Sub LoadG1()
        Try
            ' On the first call the table is not yet in ds_Table, so Tables returns Nothing and
            ' Clear throws; the exception is swallowed on purpose.
            ds_Table.Tables("TAM_GroupProduct1").Clear()
        Catch ex As Exception

        End Try
        ' Checked shows every row; unchecked hides rows with Status 1, so the red format condition
        ' only shows up while the box is checked.
        If CheckBox1.Checked = True Then
            sqlStr = " SELECT  * From TAM_GroupProduct1 "
        Else
            sqlStr = " SELECT  * From TAM_GroupProduct1  WHERE (Status = 0) OR  (Status IS NULL)  "
        End If
        da_G1.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)
        G1.SetDataBinding(ds_Table, "TAM_GroupProduct1")
    End Sub
    ''' <summary>
    ''' With Id = 0 both queries match no children, which empties G2 and GridEX1.
    ''' </summary>
    Private Sub LoadG2(ByVal Id As Double)

        Try
            ds_Table.Tables("TAM_GroupProduct2").Clear()
        Catch ex As Exception

        End Try
        If CheckBox1.Checked = True Then
            sqlStr = " SELECT  * From TAM_GroupProduct2 Where TAM_GroupProduct1id=" & Id
        Else
            sqlStr = " SELECT  * From TAM_GroupProduct2   WHERE ((Status = 0) OR  (Status IS NULL))   and TAM_GroupProduct1id=" & Id
        End If
        da_G2.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct2", False)
        G2.SetDataBinding(ds_Table, "TAM_GroupProduct2")
        ' TAM_GroupProduct3 exists only in the DataSet: it holds children joined to their parent's
        ' code and name. It ignores CheckBox1, so rows of every Status appear.
        Try
            ds_Table.Tables("TAM_GroupProduct3").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "  SELECT TAM_GroupProduct1.Code_, TAM_GroupProduct1.NameProduct, TAM_GroupProduct2.Code_ AS Code2, TAM_GroupProduct2.Name_, TAM_GroupProduct2.Account_Code , TAM_GroupProduct2.Account_CodeOT  FROM   TAM_GroupProduct2 INNER JOIN  TAM_GroupProduct1 ON TAM_GroupProduct2.TAM_GroupProduct1ID = TAM_GroupProduct1.TAM_GroupProduct1ID  Where TAM_GroupProduct2.TAM_GroupProduct1id = " & Id
        da_GExport.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct3", False)
        GridEX1.SetDataBinding(ds_Table, "TAM_GroupProduct3")
    End Sub
    Private Sub G1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.SelectionChanged
        CkloadData()
    End Sub
    Private Sub CkloadData()
        ' With no parent rows, LoadG2(0) clears the child grids. Otherwise the parent ID is read
        ' from the current G1 row, once for LoadG2 and once for tmpID.
        If ds_Table.Tables("TAM_GroupProduct1").Rows.Count > 0 Then
            LoadG2(da_G1.DS_GetColum(Me, ds_Table, "TAM_GroupProduct1ID", "TAM_GroupProduct1"))
            tmpID = da_G1.DS_GetColum(Me, ds_Table, "TAM_GroupProduct1ID", "TAM_GroupProduct1")
        Else
            LoadG2(0)
            tmpID = 0
        End If
    End Sub
#End Region

#Region "บันทึก"

    ''' <summary>
    ''' Hiding Button1–Button4 means nothing else can run until Button5 or Button6 brings them back.
    ''' The account fields are disabled because the parent insert writes only code and name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = ""
        TextBox2.Text = ""

        GroupBox2.Visible = True
        GroupBox1.Visible = True
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Label2.Text = "กลุ่มงาน"
        Ckadd = "1"
        Account_Code.Enabled = False
        Account_CodeOT.Enabled = False
    End Sub

    ''' <summary>
    ''' Same entry setup as Button1, but for a child row, so the two account-code fields are enabled
    ''' and saved.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox1.Text = ""
        TextBox2.Text = ""

        GroupBox2.Visible = True
        GroupBox1.Visible = True
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Label2.Text = "ชิ้นงาน"
        Ckadd = "2"
        Account_Code.Enabled = True
        Account_CodeOT.Enabled = True

    End Sub

    ''' <summary>
    ''' Code and name are both required. Each text value has its single quotes doubled so that it
    ''' stays one SQL string literal.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If TextBox1.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Exit Sub
        End If
        If TextBox2.Text.Trim = "" Then
            MessageBox.Show("ข้อมูลไม่ครบ", TMsg.คำเตือน)
            Exit Sub
        End If
        '-----------------------------------------------------------
        If Ckadd = "1" Then
            cExecute = New connExecute("")
            cmdsqlStr = "insert into  TAM_GroupProduct1(Code_,NameProduct) values('" & TextBox1.Text.Replace("'", "''") & "','" & TextBox2.Text.Replace("'", "''") & "')"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

            LoadG1()
        End If
        If Ckadd = "2" Then
            ' A child needs a parent ID. Leaving here keeps the panel open so the user can cancel
            ' with Button6.
            If tmpID = 0 Then
                MsgBox("กรุณาเลือกข้อมูลกลุ่มงาน ก่อน", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            cExecute = New connExecute("")
            cmdsqlStr = "insert into  TAM_GroupProduct2(TAM_GroupProduct1ID,Code_,Name_ ,Account_Code ,Account_CodeOT ) values(" & tmpID & ",'" & TextBox1.Text.Replace("'", "''") & "','" & TextBox2.Text.Replace("'", "''") & "' ,'" & Account_Code.Text.Trim.Replace("'", "''") & "','" & Account_CodeOT.Text.Trim.Replace("'", "''") & "')"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            ' Reloads the children and the export view for the same parent, so the new row
            ' appears.
            CkloadData()
        End If
        GroupBox2.Visible = False
        GroupBox1.Visible = False
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
    End Sub

    ''' <summary>
    ''' Cancels entry without saving; the text boxes keep their contents until Button1 or Button3
    ''' clears them.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = False
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True

    End Sub
    ''' <summary>
    ''' The column-0 value serves both as the "row selected" check and as the label in the
    ''' confirmation prompt. A parent still referenced from TAP_WorkPigeon is refused.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ck As String = G1.GetValue(0) & ""
        If ck.Trim = "" Then
            MsgBox("กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  * From TAP_WorkPigeon Where tam_groupproduct1id=" & G1.GetValue("tam_groupproduct1id")
        da_G3.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            MessageBox.Show(TMsg.ไม่สามารถลบได้ & "มีการใช้งานข้อมูล", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(ck & " " & TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                cExecute = New connExecute("")
                ' The parent and its children are deleted in one transaction, so if the child
                ' delete fails the rollback also restores the parent.
                cExecute.BeginTransaction()
                cmdsqlStr = "delete TAM_GroupProduct1 where tam_groupproduct1id=" & tmpID
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                Try

                    cExecute.ExecuteNonQuery()

                    cmdsqlStr = "delete TAM_GroupProduct2 where tam_groupproduct1id=" & tmpID

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
                ' After the commit, reloading parents and then CkloadData moves tmpID to whichever
                ' parent row is now current, or to 0.
                LoadG1()
                CkloadData()
                MsgBox(TMsg.ลบข้อมูลเสร็จเรียบร้อย, MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes one child row only, with the same TAP_WorkPigeon reference check, here on
    ''' tam_groupproduct2id.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ck As String = G2.GetValue(0) & ""
        If ck.Trim = "" Then
            MsgBox("กรุณาเลือกข้อมูลก่อน", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            ds_Table.Tables("ck").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  * From TAP_WorkPigeon Where tam_groupproduct2id=" & G2.GetValue("tam_groupproduct2id")
        da_G3.GetDataset(ds_Table, sqlStr, "ck", False)
        If ds_Table.Tables("ck").Rows.Count > 0 Then
            MessageBox.Show(TMsg.ไม่สามารถลบได้ & "มีการใช้งานข้อมูล", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(ck & " " & TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "delete TAM_GroupProduct2 where tam_groupproduct2id=" & G2.GetValue("tam_groupproduct2id")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                Try

                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                    MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
                CkloadData()
                MsgBox(TMsg.ลบข้อมูลเสร็จเรียบร้อย, MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both grids through sender. Columns 0 and 1 must not be blank; cancelling keeps the
    ''' grid on the bad edit, so nothing reaches RecordUpdated.
    ''' </summary>
    Private Sub G1_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles G1.UpdatingRecord, G2.UpdatingRecord
        If (DirectCast(sender, Janus.Windows.GridEX.GridEX).GetValue(0) & "").Trim = "" Then
            e.Cancel = True
            MessageBox.Show("รหัส ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If (DirectCast(sender, Janus.Windows.GridEX.GridEX).GetValue(1) & "").Trim = "" Then
            e.Cancel = True
            MessageBox.Show("ชื่อ ห้ามว่าง", "Cyber Time", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Sends only modified rows. The changed copy goes into a new DataSet under the name "update"
    ''' because UpdateNoTry takes a DataSet and a table name. On success the original rows get
    ''' AcceptChanges so the next GetChanges does not send them again; on failure they stay Modified
    ''' and are sent again with the next edit.
    ''' </summary>
    Private Sub G1_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.RecordUpdated
        Dim dtN As DataTable = ds_Table.Tables("TAM_GroupProduct1").GetChanges(DataRowState.Modified)
        If dtN Is Nothing Then Exit Sub

        dtN.TableName = "update"
        Dim ds As New DataSet

        ds.Tables.Add(dtN)

        Try
            da_G1.UpdateNoTry(ds, "update")
            Dim Dr() As DataRow = ds_Table.Tables("TAM_GroupProduct1").Select("", "", DataViewRowState.ModifiedCurrent)
            For Each R As DataRow In Dr
                R.AcceptChanges()
            Next
        Catch ex As Exception
            MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Same write-back as G1_RecordUpdated, for the child table through da_G2.
    ''' </summary>
    Private Sub G2_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles G2.RecordUpdated
        Dim dtN As DataTable = ds_Table.Tables("TAM_GroupProduct2").GetChanges(DataRowState.Modified)
        If dtN Is Nothing Then Exit Sub

        dtN.TableName = "update"
        Dim ds As New DataSet

        ds.Tables.Add(dtN)

        Try
            da_G2.UpdateNoTry(ds, "update")
            Dim Dr() As DataRow = ds_Table.Tables("TAM_GroupProduct2").Select("", "", DataViewRowState.ModifiedCurrent)
            For Each R As DataRow In Dr
                R.AcceptChanges()
            Next
        Catch ex As Exception
            MsgBox("Error : " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' A copy is added because a DataTable can belong to only one DataSet, and adding the original
    ''' would throw. Any error from the export is swallowed.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            Dim objfrmBackUp As New frmExportProcess
            objfrmBackUp.ds_.Tables.Add(ds_Table.Tables("TAM_GroupProduct3").Copy)

            objfrmBackUp.gdxExport = GridEX1
            objfrmBackUp.Old_DaTA_ = "Export Excel"
            objfrmBackUp.New_DaTA_ = Me.Name
            objfrmBackUp.ShowDialog()
            objfrmBackUp.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub G1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles G1.FormattingRow
    End Sub

    Private Sub G2_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles G2.FormattingRow
    End Sub

    ''' <summary>
    ''' Only the parents are reloaded here; the children follow when CkloadData next runs, for
    ''' example on a selection change.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        LoadG1()
    End Sub
End Class
