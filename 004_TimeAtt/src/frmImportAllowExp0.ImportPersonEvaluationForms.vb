' Imports evaluation assignments from an Excel sheet. The first row becomes the DataTable column
' names, and each later row gives an employee code in its first column and an evaluation set code
' in its second. Every row is shown in GridEX1 and then matched against PNT_Person and
' EVM_SetEvolution, with a picker dialog when a code matches several active people. If the person
' has no evaluation for that set yet, a placeholder EVM_PersonEvaluation record is inserted with
' grd_id 0 and the set stored in set_rb_bel_id, a column the handler first tries to add to the
' table.
Imports System.IO
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form


    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        cExecute = New connExecute("")
        Dim PersonID As Long

        Try
            ' Adds the set_rb_bel_id column that the inserts below use. Once the column exists the
            ' ALTER fails and the empty Catch ignores it, so every click can run this step.
            ModulClass.cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation  Add set_rb_bel_id  Numeric (18, 2)  NULL"

            cExecute.sqlStr = ModulClass.cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        GroupBox7.Visible = True

        GridEX1.ClearStructure()
        Try
            GridEX1.DropDowns(0).ClearStructure()
        Catch ex As Exception

        End Try
        Try
            ' Both steps share one Try, so a missing Export table ends the block silently.
            ds.Dispose()
            ds.Tables("Export").Clear()
        Catch ex As Exception

        End Try

        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' The stream is opened and closed at once through the reader. A file that cannot be opened
        ' for reading throws here, before the user is asked to confirm.
        Dim objReader As New IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
        Dim sr As New StreamReader(objReader, System.Text.Encoding.Default)
        sr.Close()
        Dim myTable As New DataTable()

        Dim setid As Double
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return


        Name = OpenFileDialog1.FileName
        Name = Name.Substring(Name.Length() - 4, 4)

        Using wb = New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)

            Dim ws = wb.Worksheet(1)
            Dim first = True

            For Each Row As ClosedXML.Excel.IXLRow In ws.Rows

                If first = True Then
                    For Each Cell As ClosedXML.Excel.IXLCell In Row.Cells

                        ' Header cells become column names. Repeated header text makes Columns.Add
                        ' throw, and nothing here catches it.
                        myTable.Columns.Add(Cell.Value.ToString())         ' Header row
                    Next
                    first = False
                Else
                    myTable.Rows.Add()

                    Dim i As Integer = 0
                    ' Cells(1, Count) takes exactly as many cells as there are headers, blanks
                    ' included, so i stays within the columns. A row with 5 cells under a 3-column
                    ' header keeps only its first 3.
                    For Each Cell As ClosedXML.Excel.IXLCell In Row.Cells(1, myTable.Columns.Count)
                        myTable.Rows(myTable.Rows.Count - 1)(i) = Cell.Value.ToString()        ' Content
                        i += 1
                    Next

                End If
            Next
        End Using

        Dim lst As New List(Of ListError)
        result = New Data.DataSet
        result.Tables.Add(myTable)
        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()

        Dim num As Integer = 0

        Dim cuntconut As Integer = 0


        TextBox12.Text = ""
        For Each dc As DataRow In result.Tables(0).Rows
            ' Column 0 holds the employee code, and doubling single quotes keeps it a valid SQL
            ' string literal. Only people with ResignStatus 1 and chkDeletePerson 1 are
            ' considered.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dc(0).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"

            Try
                ' Clearing first keeps rows from the previous employee out of the count below.
                ' When the table does not exist yet, the error is ignored.
                ds.Tables("Person").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds, sql, "Person", False)
            If (ds.Tables("Person").Rows.Count <> 0) Then
                dr = ds.Tables("Person").Rows(0)

                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dc(0).ToString().Replace("'", "''") & "' and ResignStatus  = 1 and chkDeletePerson=1  "

                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If (ds.Tables("Person").Rows.Count <> 0) Then

                    ' TextBox12 remembers the last code resolved through the picker, so
                    ' consecutive rows with the same duplicated code reuse PersonID without asking
                    ' again. For example, rows A, A, B, where A matches two people, open the
                    ' picker once, and B, a single match, clears TextBox12.
                    If ds.Tables("Person").Rows.Count > 1 Then
                        If dc(0).ToString() <> TextBox12.Text Then

                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                            Dim f As New FrmpersonMO
                            f.StartPosition = FormStartPosition.CenterScreen
                            f.Text = "เลือกผู้ถูกประเมิน"
                            f.frm_Find = Me
                            f.TextBox1.Text = dc(0)
                            TextBox11.Text = ""
                            f.ShowDialog()
                            ' The chosen PersonID is read back from TextBox11. If it is still
                            ' empty the whole import stops, and records already inserted for
                            ' earlier rows stay in place.
                            If TextBox11.Text = "" Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                Exit Sub
                            End If
                            TextBox12.Text = dc(0).ToString()
                            PersonID = Val(TextBox11.Text)
                        Else

                        End If
                    Else
                        dr = ds.Tables("Person").Rows(0)

                        PersonID = ds.Tables("Person").Rows(0).Item("PersonID")
                        TextBox12.Text = ""
                    End If
                End If

                ' Column 1 holds the set code. A row whose code is not found in EVM_SetEvolution
                ' is skipped without a message.
                sql = "select set_id  from EVM_SetEvolution where set_Code='" & dc(1).ToString().Replace("'", "''") & "' "
                Try
                    ds.Tables("setid").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "setid", False)
                If (ds.Tables("setid").Rows.Count <> 0) Then
                    setid = ds.Tables("setid").Rows(0).Item("set_id")

                    ' Finds the person's evaluations already tied to this set, either through a
                    ' group detail with a nonzero grd_id or through set_rb_bel_id. The second part
                    ' also matches the placeholder rows inserted below (grd_id 0 is not null), so
                    ' importing the same file twice adds nothing the second time.
                    sql = "SELECT  EVM_PersonEvaluation.Grd_id,      EVM_PersonEvaluation.PersonID, EVM_GroupDetail.set_id, EVM_GroupDetail.PersonID AS Evl FROM            EVM_PersonEvaluation INNER JOIN    EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id  where EVM_PersonEvaluation.Personid= " & PersonID & " and  EVM_GroupDetail.set_id =" & setid & " and EVM_PersonEvaluation.Grd_id <> 0  UNION ALL SELECT         EVM_PersonEvaluation.grd_id,  EVM_PersonEvaluation.PersonID,  EVM_GroupDetail.set_id,  EVM_GroupDetail.PersonID AS Evl FROM             EVM_PersonEvaluation LEFT OUTER JOIN                          EVM_GroupDetail ON  EVM_PersonEvaluation.grd_id =  EVM_GroupDetail.grd_id WHERE   (  EVM_GroupDetail.set_id = " & setid & "        or EVM_PersonEvaluation.set_rb_bel_id =  " & setid & " )and   ( EVM_PersonEvaluation.PersonID  = " & PersonID & ") and ( EVM_PersonEvaluation.grd_id is not null) "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If (ds.Tables("Person5").Rows.Count <> 0) Then

                    End If

                    If (ds.Tables("Person5").Rows.Count = 0) Then
                        Try
                            ' The table is empty on this path, so Rows(0) throws and the Catch
                            ' below performs the insert. If that insert fails, the error is shown
                            ' with the employee code and the loop continues.
                            If (ds.Tables("Person5").Rows(0).Item("Grd_id") = 0) Then

                            Else
                                ModulClass.cmdsqlStr = "insert into EVM_PersonEvaluation(grd_id,Personid,set_rb_bel_id)  Values(0," & PersonID & "," & setid & ") "
                                Try
                                    cExecute.sqlStr = ModulClass.cmdsqlStr
                                    cExecute.cmdConnection()
                                    cExecute.ExecuteNonQuery()
                                Catch ex As Exception

                                End Try
                            End If
                        Catch ex As Exception

                            ModulClass.cmdsqlStr = "insert into EVM_PersonEvaluation(grd_id,Personid,set_rb_bel_id)  Values(0," & PersonID & "," & setid & ") "
                            Try
                                cExecute.sqlStr = ModulClass.cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex2 As Exception
                                MessageBox.Show(dc(0).ToString() & " : " & ex2.Message, "แจ้งเตือน")
                            End Try
                        End Try
                    End If

                End If


            End If


        Next


        ' Shown after the loop, however many rows were skipped or failed.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

    End Sub

End Class
