' Imports a product-group sheet from an .xlsx file into two linked tables. Each data row names a
' parent group in columns 0 and 1, a child item under it in columns 2 and 3, and two account codes
' in columns 4 and 5. Button3 first copies the first worksheet into an in-memory DataTable. It
' then walks those rows, looks each parent up in TAM_GroupProduct1 (creating it when absent), and
' updates or inserts the matching TAM_GroupProduct2 child. Lookups share ds_Table through
' da_Table, while each write uses a fresh connExecute inside its own transaction.
Imports System.Data.SqlClient
Public Class frmPigeon2
    ''' <summary>
    ''' Holds both lookup tables, TAM_GroupProduct1 and TAM_GroupProduct2, for the whole import;
    ''' every Excel row reuses and clears them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim xx As String = ""
        Dim dt As New DataTable
        Dim cnt(2) As Long
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        ' If the dialog is cancelled, nothing is read and the method only hides the two group
        ' boxes at its end.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Using workBook = New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                Dim workSheet = workBook.Worksheet(1)
                ' The first worksheet row becomes the column names. An empty header gets an
                ' automatic DataTable name. A duplicate header makes Columns.Add throw, and this
                ' reading step sits outside any Try.
                Dim firstRowIsColName = True
                For Each row In workSheet.Rows
                    If firstRowIsColName Then
                        For Each cell In row.Cells
                            dt.Columns.Add(cell.Value.ToString)
                        Next
                        firstRowIsColName = False
                    Else
                        dt.Rows.Add()
                        ' Only cells from column 1 up to the header count are read, so data right
                        ' of the last header is dropped. ColumnNumber - 1 maps Excel column C (3)
                        ' to item 2. Items not filled stay DBNull.
                        For Each cell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1).Item(cell.Address.ColumnNumber - 1) = cell.Value.ToString()
                        Next
                    End If
                Next
            End Using
            Dim tst As String = ""
            Dim tst2 As String = ""
            Try
                GroupBox2.Visible = True
                GroupBox1.Visible = True
                cnt(0) = 0
                cnt(1) = 0
                cnt(2) = 0
                ' cnt(0) is the total of data rows and cnt(1) counts rows handled, giving the
                ' progress percentage.
                cnt(0) = dt.Rows.Count
                XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0
                For Each s As DataRow In dt.Rows
                    ' Any exception while handling a row is swallowed here, for example a
                    ' late-bound Trim on a DBNull item. That row is skipped and the import
                    ' continues with the next one.
                    Try
                        Do
                            ' A blank group code in column 0 skips the row with no database work.
                            If s.Item(0).Trim = "" Then
                                Exit Do
                            Else
                                Try
                                    ' On the first lookup the table is not yet in ds_Table, so
                                    ' this throws and the empty Catch ignores it. Later, clearing
                                    ' keeps the previous row's matches out of the count and out of
                                    ' Rows(0).
                                    ds_Table.Tables("TAM_GroupProduct1").Clear()
                                    Reset()
                                Catch ex As Exception

                                End Try

                                ' Single quotes are doubled so a value such as A'B stays one SQL
                                ' literal, 'A''B'.
                                sqlStr = "SELECT * FROM TAM_GroupProduct1 Where  Code_ ='" & Replace(s.Item(0).Trim, "'", "''") & "'  and  NameProduct ='" & Replace(s.Item(1).Trim, "'", "''") & "' "
                                da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)
                                ' A matching parent supplies its ID from Rows(0) for the child
                                ' lookup; with no match, the Else branch creates the parent.
                                If ds_Table.Tables("TAM_GroupProduct1").Rows.Count > 0 Then
                                    Try
                                        ds_Table.Tables("TAM_GroupProduct2").Clear()
                                        Reset()
                                    Catch ex As Exception

                                    End Try
                                    ' The child is matched by parent ID plus the trimmed columns 2
                                    ' and 3; the ID is concatenated unquoted.
                                    sqlStr = "SELECT * FROM TAM_GroupProduct2 Where TAM_GroupProduct1ID =" & ds_Table.Tables("TAM_GroupProduct1").Rows(0).Item("TAM_GroupProduct1ID") & _
                                        "  and Code_ ='" & Replace(s.Item(2).Trim, "'", "''") & "' and  Name_ =  '" & Replace(s.Item(3).Trim, "'", "''") & "' "

                                    da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct2", False)
                                    If ds_Table.Tables("TAM_GroupProduct2").Rows.Count > 0 Then
                                        tst = ""
                                        tst2 = ""
                                        ' Items 4 and 5 do not exist when the sheet has fewer
                                        ' columns, and the Try then leaves the value empty. Column
                                        ' 5 falls back to column 4: with 4 = "510" and 5 blank,
                                        ' both codes become "510".
                                        Try
                                            tst = s.Item(4).Trim
                                        Catch ex As Exception

                                        End Try
                                        Try
                                            tst2 = s.Item(5).Trim
                                        Catch ex As Exception

                                        End Try
                                        If tst2 & "" = "" Then
                                            tst2 = tst
                                        End If
                                        ' An existing child is updated only when column 4 has a
                                        ' value; a blank column 4 leaves it untouched.
                                        If tst <> "" Then
                                            cExecute = New connExecute("")
                                            Try
                                                ' All three writes use the same sequence:
                                                ' BeginTransaction, set sqlStr, cmdConnection, add
                                                ' parameters, Transaction, ExecuteNonQuery, Commit.
                                                ' Any failure rolls back.
                                                cExecute.BeginTransaction()
                                                cmdsqlStr = "Update TAM_GroupProduct2 set Account_Code =? " & ",Account_CodeOT=?" _
                                               & "  Where  TAM_GroupProduct2ID =?"

                                                cExecute.sqlStr = cmdsqlStr
                                                cExecute.cmdConnection()

                                                ' Parameters are added in the same order as the ?
                                                ' markers in the statement, so keep these calls in
                                                ' that order.
                                                cExecute.sqlParameter_Value("@p1", "NV", tst)
                                                cExecute.sqlParameter_Value("@p2", "NV", tst2)
                                                cExecute.sqlParameter_Value("@p3", "NM", ds_Table.Tables("TAM_GroupProduct2").Rows(0).Item("TAM_GroupProduct2ID"))

                                                cExecute.Transaction()
                                                cExecute.ExecuteNonQuery()
                                                cExecute.Commit()

                                            Catch ex As Exception
                                                ' A failed update is rolled back and discarded; the
                                                ' Exit Do below still ends this row.
                                                cExecute.Rollback()
                                            End Try

                                        End If
                                    Else
                                        tst = ""
                                        tst2 = ""
                                        Try
                                            tst = s.Item(4).Trim
                                        Catch ex As Exception

                                        End Try
                                        Try
                                            tst2 = s.Item(5).Trim
                                        Catch ex As Exception

                                        End Try
                                        If tst2 & "" = "" Then
                                            tst2 = tst
                                        End If
                                        ' A new child is inserted even when both account codes are
                                        ' empty.
                                        cExecute = New connExecute("")
                                        Try

                                            cExecute.BeginTransaction()
                                            cmdsqlStr = " INSERT INTO TAM_GroupProduct2(TAM_GroupProduct1ID,Code_,Name_  ,Account_Code,Account_CodeOT  )" & _
                                                        " VALUES(?,?,?,?,?)"
                                            cExecute.sqlStr = cmdsqlStr
                                            cExecute.cmdConnection()

                                            ' The parent ID comes from the TAM_GroupProduct1 row
                                            ' found earlier in this pass.
                                            cExecute.sqlParameter_Value("@p1", "NM", ds_Table.Tables("TAM_GroupProduct1").Rows(0).Item("TAM_GroupProduct1ID"))
                                            cExecute.sqlParameter_Value("@p2", "NV", s.Item(2).Trim)
                                            cExecute.sqlParameter_Value("@p3", "NV", s.Item(3).Trim)
                                            cExecute.sqlParameter_Value("@p4", "NV", tst)
                                            cExecute.sqlParameter_Value("@p5", "NV", tst2)

                                            cExecute.Transaction()
                                            cExecute.ExecuteNonQuery()
                                            cExecute.Commit()
                                        Catch ex As Exception
                                            cExecute.Rollback()

                                        End Try

                                    End If
                                    ' Both child branches end the row here, so each Excel row
                                    ' writes at most one child.
                                    Exit Do
                                Else

                                    Try
                                        cExecute = New connExecute("")
                                        cExecute.BeginTransaction()
                                        ' No Exit Do after a successful insert: the loop repeats to
                                        ' read the new group's ID. A failed insert leaves the row.
                                        cmdsqlStr = " INSERT INTO TAM_GroupProduct1(Code_,NameProduct)" & _
                                                    " VALUES(?,?)"
                                        cExecute.sqlStr = cmdsqlStr
                                        cExecute.cmdConnection()

                                        cExecute.sqlParameter_Value("@p1", "NV", s.Item(0).Trim)
                                        cExecute.sqlParameter_Value("@p2", "NV", s.Item(1).Trim)
                                        cExecute.Transaction()
                                        cExecute.ExecuteNonQuery()
                                        cExecute.Commit()
                                    Catch ex As Exception
                                        cExecute.Rollback()
                                        Exit Do
                                    End Try

                                End If

                            End If
                        Loop
                    Catch ex As Exception

                    End Try
                    ' DoEvents lets the form repaint the progress bar while the loop keeps the UI
                    ' thread busy.
                    Application.DoEvents()
                    cnt(1) = cnt(1) + 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' The percentage is truncated: 3 of 8 rows gives Int(37.5) = 37. It is
                        ' computed only inside the loop, so an empty sheet with cnt(0) = 0 never
                        ' divides. Updates stop once BarValue reaches BarMax.
                        XtraProgressBar1.BarValue = CInt(Int(cnt(1) / cnt(0) * 100))
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If

                Next
            Catch ex As Exception
                ' Lang "E" selects the English message, otherwise the Thai text is shown. Exit Sub
                ' returns before the group boxes are hidden at the end.
                If Lang = "E" Then

                    MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Else
                    MsgBox("บันทึกไม่สำเร็จ เพราะ " & ex.Message, MsgBoxStyle.Exclamation)
                End If
                Exit Sub


            End Try

            ' This completion message appears only when the loop ends without reaching the outer
            ' Catch.
            MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        ' This is also reached after a cancelled file dialog, when the boxes were never shown.
        GroupBox2.Visible = False
        GroupBox1.Visible = False

    End Sub

End Class
