' Imports evaluator-group assignments from an Excel workbook and offers two small panel actions.
' Button40 reads the first sheet into GridEX1, then checks each row's column 0 (assessed person),
' column 1 (evaluator) and column 2 (evaluation set code) against the database. For each row it
' makes sure an EVM_GroupDetail row links the set to the evaluator, then that the assessed person
' has an evaluation row under that group, adding only what is missing. The shared ds dataset, the
' sql field and the da/daAmount adapters carry every lookup between steps, and TextBox11 to
' TextBox13 hold picker results and remembered codes across rows. Button41 empties EVP_TIMEPIGEON
' and Button43 hides GroupBox17.
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        ' A new connExecute is built on each click and later runs the EVM_GroupDetail inserts.
        cExecute = New connExecute("")
        GroupBox7.Visible = True
        Dim id As Double
        Dim parsonid1 As Long

        Dim parsonid2 As Long
        ' The grid is cleared before the new sheet is bound. Clearing the first dropdown sits in a
        ' Try so that a grid with no dropdowns does not stop the import.
        GridEX1.ClearStructure()
        Try
            CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).ClearStructure()
        Catch ex As Exception

        End Try
        ' Errors here are swallowed, for example when no Export table exists yet on the first run.
        Try
            ds.Dispose()
            ds.Tables("Export").Clear()
        Catch ex As Exception

        End Try
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.DefaultExt = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then

            Exit Sub
        End If
        ' Closing the StreamReader also closes the FileStream under it, so this pair only shows
        ' that the file can be opened for reading before the user is asked to confirm.
        Dim f As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        Dim objStreamReader As New System.IO.StreamReader(f, System.Text.Encoding.Default)
        objStreamReader.Close()

        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        ' The form's Name ends up as the last four characters of the path, so
        ' "C:\data\groups.xlsx" gives "xlsx".
        Me.Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim strCn As String = ""

        Dim Error1 As New List(Of ListError)
        result = New DataSet

        ' HDR=YES makes the first spreadsheet row the column headers, so data starts on the second
        ' row and columns are read below by position.
        strCn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        strCn = String.Format(strCn, OpenFileDialog1.FileName)

        ' Create the connection object
        Dim oledbconn As New System.Data.OleDb.OleDbConnection(strCn)

        Dim SheetName As String = ""
        ' Only the first table the provider lists in the schema is imported, so a workbook with
        ' several sheets contributes one of them.
        Try
            ' Open connection
            oledbconn.Open()

            ' Get the data table containg the schema
            SheetName = oledbconn.GetSchema("Tables").Rows(0).Item("TABLE_NAME")

            ' Close connection
            oledbconn.Close()
        Catch ex As Exception
            oledbconn.Close()
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try


        ' Create the data adapter
        Dim oledbcmd As Object = New System.Data.OleDb.OleDbDataAdapter("select * from [" & SheetName & "]", oledbconn)

        ' Fill the table

        Dim Sheet1 As New DataTable    ' new datatable for the Excel data
        ' A failed fill stops the import before any database write.
        Try
            oledbcmd.Fill(Sheet1)   'call fill data table from the data adapter

            ' Add the datatable to the dataset
            result.Tables.Add(Sheet1)
        Catch ex As Exception
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()

        Dim point As Double
        ' Grd_id is the EVM_GroupDetail id for the current row and is 0 when no group row could be
        ' found.
        Dim Cindex, Grd_id As Integer
        Cindex = 0
        Grd_id = 0

        ' Clearing the remembered codes means a picker choice from an earlier import is not reused
        ' for this file.
        TextBox12.Text = ""
        TextBox13.Text = ""
        For Each dr_row As DataRow In result.Tables(0).Rows
            ' Column 0 is the assessed person's code; it must match an active, non-deleted person
            ' (ResignStatus = 1, chkDeletePerson = 1), otherwise the import stops at this row.
            ' Doubling quotes keeps a code containing an apostrophe inside the SQL literal.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dr_row(0).ToString.Replace("'", "''") & "'" & " " & " and ResignStatus  = " & 1 & " and chkDeletePerson=" & 1
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Person", False)
            If ds.Tables("Person").Rows.Count <> 0 Then
                dr = ds.Tables("Person").Rows(0)

                ' This second query drops the status filter, so duplicates are counted over all
                ' persons. An active code that is shared with a resigned or deleted record still
                ' opens the picker.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dr_row(0).ToString.Replace("'", "''") & "'" & " " & " "

                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    If ds.Tables("Person").Rows.Count > 1 Then
                        ' TextBox12 remembers the last assessed-person code the user resolved.
                        ' The codes are compared as text, so a repeat of that code in later rows
                        ' reuses parsonid1 instead of asking again.
                        If dr_row(0).ToString() <> TextBox12.Text Then
                            ' After the picker closes, TextBox11 is read as the chosen PersonID.
                            ' If it is still empty, the whole import stops.
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                            Dim FrmpersonMO As New FrmpersonMO
                            FrmpersonMO.StartPosition = FormStartPosition.CenterScreen
                            FrmpersonMO.Text = "เลือกผู้ถูกประเมิน"
                            FrmpersonMO.frm_Find = Me
                            FrmpersonMO.TextBox1.Text = dr_row(0)
                            TextBox11.Text = ""
                            FrmpersonMO.ShowDialog()
                            If TextBox11.Text = "" Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                Exit Sub
                            End If
                            TextBox12.Text = dr_row(0).ToString()
                            ' Val takes the leading number of the text, so "123" gives 123.
                            parsonid1 = Val(TextBox11.Text)
                        End If
                    Else
                        ' With a single match, the id is taken directly and TextBox12 is cleared,
                        ' so a later duplicate code prompts again.
                        dr = ds.Tables("Person").Rows(0)
                        parsonid1 = ds.Tables("Person").Rows(0).Item("PersonID")
                        TextBox12.Text = ""
                    End If
                End If

                sql = "select set_id  from EVM_SetEvolution where set_Code='" & dr_row(2).ToString.Replace("'", "''") & "' " & ""

                Try
                    ds.Tables("setid").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "setid", False)
                If ds.Tables("setid").Rows.Count <> 0 Then
                    id = ds.Tables("setid").Rows(0).Item("set_id")

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dr_row(1).ToString.Replace("'", "''") & "'" & " " & "  and ResignStatus  = " & 1 & " and chkDeletePerson=" & 1 & " "

                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then


                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dr_row(1).ToString.Replace("'", "''") & "'" & " " & "  and ResignStatus  = " & 1 & " and chkDeletePerson=" & 1 & " "

                        Try
                            ds.Tables("Person5").Clear()
                        Catch ex As Exception
                        End Try
                        da.GetDataset(ds, sql, "Person5", False)
                        If ds.Tables("Person5").Rows.Count <> 0 Then

                            ' The evaluator's duplicates are resolved the same way as the assessed
                            ' person's, with TextBox13 remembering the last code chosen.
                            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & dr_row(1).ToString.Replace("'", "''") & "'" & " " & " "

                            Try
                                ds.Tables("Person").Clear()
                            Catch ex As Exception
                            End Try
                            da.GetDataset(ds, sql, "Person", False)
                            If ds.Tables("Person").Rows.Count <> 0 Then
                                If ds.Tables("Person").Rows.Count > 1 Then
                                    If dr_row(1).ToString() <> TextBox13.Text Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                        Dim FrmpersonMO As New FrmpersonMO
                                        FrmpersonMO.StartPosition = FormStartPosition.CenterScreen
                                        FrmpersonMO.Text = "เลือกผู้ประเมิน"
                                        FrmpersonMO.frm_Find = Me
                                        FrmpersonMO.TextBox1.Text = dr_row(1)
                                        TextBox11.Text = ""
                                        FrmpersonMO.ShowDialog()
                                        If TextBox11.Text = "" Then
                                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                            Exit Sub
                                        End If
                                        TextBox13.Text = dr_row(1).ToString()
                                        parsonid2 = Val(TextBox11.Text)
                                    End If
                                Else

                                    parsonid2 = ds.Tables("Person").Rows(0).Item("PersonID")
                                    TextBox13.Text = ""
                                End If

                            Else
                                parsonid2 = ds.Tables("Person").Rows(0).Item("PersonID")
                            End If

                        End If
                        If ds.Tables("Person5").Rows.Count = 0 Then
                            MsgBox("พนักงานรหัส " & dr_row(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                            TextBox13.Text = ""
                            TextBox12.Text = ""
                            Exit Sub
                        End If
                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & dr_row(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                    ' GetEVM_GroupDetail is given the set id and the evaluator, and the GetDataset
                    ' that follows runs whatever text sql holds at that point. A found row
                    ' supplies Grd_id; otherwise a link row is inserted.
                    GetEVM_GroupDetail(id, parsonid2, parsonid2, parsonid2, parsonid2, parsonid2, parsonid2)
                    Try
                        ds.Tables("ckEVM_GroupDetail").Clear()
                    Catch ex As Exception
                    End Try
                    daAmount.GetDataset(ds, sql, "ckEVM_GroupDetail", False)
                    If ds.Tables("ckEVM_GroupDetail").Rows.Count <> 0 Then

                        Grd_id = ds.Tables("ckEVM_GroupDetail").Rows(0).Item("Grd_id")
                    Else

                        Grd_id = 0
                        ' The values are concatenated into the SQL text, so set 5 with evaluator
                        ' 42 gives "Values(5,42)".
                        ModulClass.cmdsqlStr = "insert into EVM_GroupDetail(set_id,Personid) " & _
                                " Values(" & id & "," & parsonid2 & ") "

                        Try
                            cExecute.sqlStr = ModulClass.cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                    End If


                    ' Repeating the lookup after an insert picks up the Grd_id that the database
                    ' has just assigned.
                    GetEVM_GroupDetail(id, parsonid2, parsonid2, parsonid2, parsonid2, parsonid2, parsonid2)
                    Try
                        ds.Tables("ckEVM_GroupDetail").Clear()
                    Catch ex As Exception
                    End Try
                    daAmount.GetDataset(ds, sql, "ckEVM_GroupDetail", False)
                    If ds.Tables("ckEVM_GroupDetail").Rows.Count <> 0 Then

                        Grd_id = ds.Tables("ckEVM_GroupDetail").Rows(0).Item("Grd_id")

                    End If
                Else
                    MsgBox("ไม่มีข้อมูล กรุณาตรวจสอบรหัสแบบฟอร์มนี้ " & dr_row(2) & "")
                    Exit Sub
                End If
            Else
                MsgBox("พนักงานรหัส " & dr_row(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                TextBox13.Text = ""
                TextBox12.Text = ""
                Exit Sub
            End If

            ' This looks up the assessed person's evaluation row inside the group. If one exists,
            ' nothing is written, so importing the same file again adds no duplicates.
            GetEVM_PersonEvaluation(id, parsonid1, Grd_id, parsonid2, parsonid2, parsonid2, parsonid2)
            Try
                ds.Tables("Amount").Clear()
            Catch ex As Exception
            End Try
            daAmount.GetDataset(ds, sql, "Amount", False)
            If ds.Tables("Amount").Rows.Count <> 0 Then

            Else
                ' Only PersonID and grd_id are set on the new row. EndCurrentEdit commits any
                ' pending binding edit on Amount before daAmount.Update writes the row, so each
                ' sheet row is saved as soon as it is processed.
                dr = ds.Tables("Amount").NewRow

                dr.Item("PersonID") = parsonid1
                dr.Item("grd_id") = Grd_id
                ds.Tables("Amount").Rows.Add(dr)
                Me.BindingContext(ds, "Amount").EndCurrentEdit()
                daAmount.Update(ds, "Amount")
            End If
        Next
        ' This message appears only when every sheet row has been processed without an early exit.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
    End Sub




    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        cExecute = New connExecute("")
        Try
            ' The statement has no WHERE clause and there is no confirmation step, so every row of
            ' EVP_TIMEPIGEON is removed. Any failure shows the same generic message.
            sql = " Delete from EVP_TIMEPIGEON   "

            cExecute.sqlStr = sql
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            MsgBox("ลบสำเร็จ")
        Catch ex As Exception
            MsgBox("ลบไม่สำเร็จ กรุณาตรวจสอบ")

        End Try
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        ' Hides the GroupBox17 panel; nothing else changes.
        GroupBox17.Visible = False
    End Sub
End Class
