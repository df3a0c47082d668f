' Reads an evaluation sheet from an Excel workbook and saves it row by row into the Amount table.
' Before each row is saved, the row's evaluatee, evaluator and evaluation set codes are resolved
' against the database. Vstkpicompany takes one of two near-identical paths depending on
' CheckBox2. Each path opens the first table the ACE OLE DB provider lists and shows it in
' GridEX1. Then, for each sheet row, it looks people up in PNT_Person, asks the user to pick one
' when a code matches several people, finds set_id in EVM_SetEvolution, calls
' GetEVP_Header_SetEvolutionseft and writes the row through daAmount. The steps share state
' through form fields: ds, sql, dr, result and chkcom, plus TextBox11, TextBox12 and TextBox13,
' which carry picker results and remembered duplicate codes from one row to the next. A failed
' lookup shows a message and returns, and rows already saved stay in the database.
Imports System.IO
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Color
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    Private Sub Vstkpicompany()

        'เอาค่าเปอร์เซนท์
        If CheckBox2.Checked = True Then
            GroupBox7.Visible = True
            ' The grid's columns and its first dropdown are cleared before the file dialog opens,
            ' so a cancelled dialog still leaves GridEX1 empty. Any exception from the dropdown
            ' call is ignored.
            GridEX1.ClearStructure()
            Try
                Me.GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception
            End Try
            ' Errors from disposing ds or clearing its Export table are swallowed; the same ds is
            ' filled again and read throughout the loop below.
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception
            End Try
            ' These are declared once, outside the row loop, so each id keeps its value from the
            ' previous row unless a lookup below overwrites it. The duplicate-code shortcut
            ' depends on that carry-over.
            Dim setEvolutionId As Double, evaluateeId As Long, evaluatorId As Long
            ' With an empty Filter and DefaultExt, any file can be chosen. A file the provider
            ' cannot read as a workbook fails at connection.Open below and is reported there.
            Me.OpenFileDialog1.InitialDirectory = "c:\"
            Me.OpenFileDialog1.Filter = ""
            Me.OpenFileDialog1.DefaultExt = ""
            If Me.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            Dim fsMain As FileStream
            ' An unreadable or locked file throws here, before the confirmation prompt appears.
            ' Closing the StreamReader straight away also closes fsMain, so the file is not held
            ' open when the provider opens it.
            fsMain = New FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, IO.FileAccess.Read)
            Dim srMain As StreamReader
            srMain = New StreamReader(fsMain, System.Text.Encoding.Default)
            srMain.Close()
            ' Answering No returns with the grid already cleared and nothing read from the
            ' workbook.
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", _
               "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
               DialogResult.No Then Return


            ' The form's Name is set to the last four characters of the full path; for example,
            ' C:\kpi\set.xlsx gives xlsx.
            Me.Name = Me.OpenFileDialog1.FileName
            Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
            Dim connectionString As String = ""
            result = New DataSet()
            ' HDR=YES makes the provider treat the first sheet row as column names. The loop
            ' therefore sees only data rows and reads cells by position, 0 through 16.
            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            connectionString = String.Format(connectionString, Me.OpenFileDialog1.FileName)

            Dim connection As New OleDbConnection(connectionString)

            '' Get the name of the First Worksheet
            Dim sheet1Name As String = ""
            ' The connection is opened only to read the schema, and the first row of the Tables
            ' schema supplies the name placed in brackets in the select below. If the provider
            ' cannot open the file, or the schema lists no tables, the Catch reports the error and
            ' returns before anything is written.
            Try
                connection.Open()
                sheet1Name = connection.GetSchema("Tables").Rows(0)("TABLE_NAME")
                connection.Close()
            Catch ex As Exception
                connection.Close()
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
            ' OleDbDataAdapter.Fill opens the closed connection itself and closes it again
            ' afterwards. The adapter is held as Object, so Fill is late bound, and a failure is
            ' reported like the open error above.
            Dim adapter As Object = New OleDbDataAdapter("select * from [" + sheet1Name + "]", connection)

            Dim dt As New DataTable()
            Try
                adapter.Fill(dt)
                result.Tables.Add(dt)
            Catch ex As Exception
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try

            ' The sheet is shown in GridEX1 before any row is saved, with columns built from the
            ' DataTable by RetrieveStructure.
            Me.GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            ' Clearing the remembered duplicate codes here means the first repeated code in this
            ' file always opens the picker.
            Me.TextBox12.Text = ""
            Me.TextBox13.Text = ""
            For Each _row As DataRow In result.Tables(0).Rows
                'หาผู้ถูกประเมิน
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                ' The evaluatee code from column 0 is embedded as a SQL literal with single quotes
                ' doubled, so A'1 becomes A''1. The filters limit this first check to rows with
                ' ResignStatus 1 and chkDeletePerson 1. Clearing Person first keeps rows from the
                ' previous lookup out of the count, and the Try covers the first pass, when that
                ' table may not exist yet.
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)

                ' When the evaluatee code is not found, the import stops.
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)

                    ' The same filtered query runs again, and its row count decides between a
                    ' single match and a duplicate.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(0).ToString(), "'", "''") & "' and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' TextBox12 holds the evaluatee code chosen at the last duplicate. A
                            ' later row with the same code skips the picker and keeps evaluateeId
                            ' from that choice. The codes are compared as text.
                            If _row(0).ToString() = Me.TextBox12.Text Then
                            Else
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                ' FrmpersonMO opens modally with this form as frm_Find and the
                                ' code prefilled. After it closes, a non-empty TextBox11 is taken
                                ' as the chosen person's id.
                                Dim New_frm As New FrmpersonMO
                                New_frm.StartPosition = FormStartPosition.CenterScreen
                                New_frm.Text = "เลือกผู้ถูกประเมิน"
                                New_frm.frm_Find = Me
                                New_frm.TextBox1.Text = _row(0)
                                ' TextBox11 is emptied before the picker opens, so an id left from
                                ' an earlier pick cannot pass the empty check below.
                                Me.TextBox11.Text = ""
                                New_frm.ShowDialog()
                                ' Closing the picker without a choice stops the whole import; rows
                                ' saved on earlier iterations remain saved.
                                If Me.TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Return
                                End If
                                Me.TextBox12.Text = _row(0).ToString()
                                ' Val reads the leading number of the picked id, so 57 stays 57
                                ' and non-numeric text gives 0.
                                evaluateeId = Val(Me.TextBox11.Text)
                            End If
                        Else
                            ' A single match takes PersonID directly and clears TextBox12, so the
                            ' next duplicate of any code opens the picker again.
                            dr = ds.Tables("Person").Rows(0)

                            evaluateeId = ds.Tables("Person").Rows(0)("PersonID")
                            Me.TextBox12.Text = ""
                        End If
                    End If
                    'จบการหาผู้ถูกประเมิน
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(_row(2).ToString(), "'", "''") & "' "
                    ' Column 2 holds the evaluation set code, matched against set_Code; only the
                    ' first returned set_id is used.
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    ' If the set code is not found, the import stops.
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        setEvolutionId = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & _row(2) & " กรุณาตรวจสอบ!!!")
                        Return
                    End If
                Else
                    ' An evaluatee code with no active match stops the import at this row. Both
                    ' remembered codes are cleared before returning.
                    MsgBox("พนักงานรหัส " & _row(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    Me.TextBox13.Text = ""
                    Me.TextBox12.Text = ""
                    Return
                End If

                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                ' Column 1 holds the evaluator code. Person5 keeps the active-person result
                ' separate from Person, and its count is checked again after the header call
                ' below.
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then

                        ' This third query has no ResignStatus or deletion filter. The evaluator's
                        ' duplicate count therefore includes every person sharing the code, not
                        ' only active ones.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                ' TextBox13 does for the evaluator what TextBox12 does for the
                                ' evaluatee: a match skips the picker and reuses evaluatorId from
                                ' the previous row.
                                If _row(1).ToString() = Me.TextBox13.Text Then

                                Else
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim New_frm As New FrmpersonMO
                                    New_frm.StartPosition = FormStartPosition.CenterScreen
                                    New_frm.Text = "เลือกผู้ประเมิน"
                                    New_frm.frm_Find = Me
                                    New_frm.TextBox1.Text = _row(1)
                                    Me.TextBox11.Text = ""
                                    New_frm.ShowDialog()
                                    If Me.TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Return
                                    End If
                                    Me.TextBox13.Text = _row(1).ToString()
                                    evaluatorId = Val(Me.TextBox11.Text)
                                End If
                            Else
                                ' With exactly one match, the id is taken directly and TextBox13
                                ' is cleared, so the next evaluator duplicate asks again.
                                evaluatorId = ds.Tables("Person").Rows(0)("PersonID")
                                Me.TextBox13.Text = ""
                            End If
                        Else
                            evaluatorId = ds.Tables("Person").Rows(0)("PersonID")
                        End If
                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & _row(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        Me.TextBox13.Text = ""
                        Me.TextBox12.Text = ""
                        Return
                    End If
                End If

                ' If Person5 came back empty, the evaluator block above was skipped. This call
                ' then receives evaluatorId as left by the previous row (0 on the first row), and
                ' the check right after it stops the import.
                Call GetEVP_Header_SetEvolutionseft(setEvolutionId, evaluateeId, Me.Txtno.Text, Me.cmbYear.Value, Me.ccmMonth.Value, evaluatorId, _row(3))
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & _row(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    Me.TextBox13.Text = ""
                    Me.TextBox12.Text = ""
                    Return
                End If

                ' Amount is cleared and refilled through daAmount using the shared sql field as it
                ' stands after the header call; in this method, sql was last set to the evaluator
                ' lookup. Zero rows leads to an insert below; otherwise the first row is
                ' overwritten.
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try

                    ' Checks for a TN_Icom row with icom BEL. With no such row, Rows(0) throws,
                    ' the Catch swallows it, and chkcom keeps whatever it held before.
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0)("Icom")


                Catch ex As Exception

                End Try
                ' TypeProcess 91 or a BEL match selects the layout where columns 8, 9 and 12 to 16
                ' fill mev_sumpoint, Mev_remark and ex5 through un1. Otherwise, columns 12 and 13
                ' go to hes_pointself and mev_remarkself. Columns 3 to 7, 10 and 11 map the same
                ' way in both layouts.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        ' An existing first row keeps its key fields; only the sheet-driven
                        ' columns are overwritten.
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = _row(5)
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("mev_sumpoint") = _row(8)
                        dr("Mev_remark") = _row(9)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("ex5") = _row(12)
                        dr("ve4") = _row(13)
                        dr("me3") = _row(14)
                        dr("be2") = _row(15)
                        dr("un1") = _row(16)
                        ' EndCurrentEdit commits any pending edit held by the form's binding for
                        ' Amount before Update writes the table. Each sheet row therefore reaches
                        ' the database as soon as it is processed.
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    Else
                        ' A new row carries the keys the sheet does not supply: evaluatee, the
                        ' number in Txtno, year, month, the login company, both approvals set to
                        ' 0, the set id and the evaluator.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = evaluateeId
                        dr("mev_no") = Me.Txtno.Text
                        dr("yea_id") = Me.cmbYear.Value
                        dr("mon_id") = Me.ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = setEvolutionId
                        dr("mev_evl") = evaluatorId
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        ' A null cell is kept as DBNull and anything else is trimmed, so " 4 " is
                        ' stored as "4". Only the insert paths in the BEL layout trim hes_point.
                        dr("hes_point") = If(IsDBNull(_row(5)), _row(5), Trim(_row(5)))
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("mev_sumpoint") = _row(8)
                        dr("Mev_remark") = _row(9)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("ex5") = _row(12)
                        dr("ve4") = _row(13)
                        dr("me3") = _row(14)
                        dr("be2") = _row(15)
                        dr("un1") = _row(16)
                        ' Rows.Add marks the row as added, so the Update that follows inserts it
                        ' rather than updating.
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    End If
                Else
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = _row(5)
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("hes_pointself") = _row(12)
                        dr("mev_remarkself") = _row(13)
                        ' vstkpicompany is 1 only when hes_point is non-null and above zero. A
                        ' point of 3 gives 1, while 0 or an empty cell gives 0.
                        If Not IsDBNull(dr("hes_point")) AndAlso dr("hes_point") > 0 Then
                            dr("vstkpicompany") = 1
                        Else
                            dr("vstkpicompany") = 0
                        End If
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = evaluateeId
                        dr("mev_no") = Me.Txtno.Text
                        dr("yea_id") = Me.cmbYear.Value
                        dr("mon_id") = Me.ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = setEvolutionId
                        dr("mev_evl") = evaluatorId
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = _row(5)
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("hes_pointself") = _row(12)
                        dr("mev_remarkself") = _row(13)
                        If Not IsDBNull(dr("hes_point")) AndAlso dr("hes_point") > 0 Then
                            dr("vstkpicompany") = 1
                        Else
                            dr("vstkpicompany") = 0
                        End If
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    End If
                End If
            Next
            ' TextBox12 and TextBox13 stay filled after the loop; the next import clears them
            ' before its first row, so it asks again at each duplicate code.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

            'EDN เอาค่าเปอร์เซนท์
        Else
            ' The unchecked path repeats the checked one step for step, apart from the differences
            ' noted at the branch.
            GroupBox7.Visible = True
            GridEX1.ClearStructure()
            Try
                Me.GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception
            End Try
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception
            End Try
            Dim setEvolutionId As Double, evaluateeId As Long, evaluatorId As Long
            Me.OpenFileDialog1.InitialDirectory = "c:\"
            Me.OpenFileDialog1.Filter = ""
            Me.OpenFileDialog1.DefaultExt = ""
            If Me.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            Dim fsMain As FileStream
            fsMain = New FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, IO.FileAccess.Read)
            Dim srMain As StreamReader
            srMain = New StreamReader(fsMain, System.Text.Encoding.Default)
            srMain.Close()
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", _
               "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
               DialogResult.No Then Return


            Me.Name = Me.OpenFileDialog1.FileName
            Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
            Dim connectionString As String = ""
            result = New DataSet()
            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            connectionString = String.Format(connectionString, Me.OpenFileDialog1.FileName)

            Dim connection As New OleDbConnection(connectionString)

            '' Get the name of the First Worksheet
            Dim sheet1Name As String = ""
            Try
                connection.Open()
                sheet1Name = connection.GetSchema("Tables").Rows(0)("TABLE_NAME")
                connection.Close()
            Catch ex As Exception
                connection.Close()
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
            Dim adapter As Object = New OleDbDataAdapter("select * from [" + sheet1Name + "]", connection)

            Dim dt As New DataTable()
            Try
                adapter.Fill(dt)
                result.Tables.Add(dt)
            Catch ex As Exception
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
            ' As in the checked path, the sheet is shown in the grid and the remembered codes are
            ' cleared before the first row.
            Me.GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Me.TextBox12.Text = ""
            Me.TextBox13.Text = ""
            For Each _row As DataRow In result.Tables(0).Rows
                'หาผู้ถูกประเมิน
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)

                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)

                    ' This second evaluatee query has no filters. A code shared by an active
                    ' person and a resigned or deleted one therefore counts as a duplicate and
                    ' opens the picker.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(0).ToString(), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            If _row(0).ToString() = Me.TextBox12.Text Then

                            Else
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim New_frm As New FrmpersonMO
                                New_frm.StartPosition = FormStartPosition.CenterScreen
                                New_frm.Text = "เลือกผู้ถูกประเมิน"
                                New_frm.frm_Find = Me
                                New_frm.TextBox1.Text = _row(0)
                                Me.TextBox11.Text = ""
                                New_frm.ShowDialog()
                                If Me.TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Return
                                End If
                                Me.TextBox12.Text = _row(0).ToString()
                                evaluateeId = Val(Me.TextBox11.Text)
                            End If
                        Else
                            dr = ds.Tables("Person").Rows(0)

                            evaluateeId = ds.Tables("Person").Rows(0)("PersonID")
                            Me.TextBox12.Text = ""
                        End If
                    End If
                    'จบการหาผู้ถูกประเมิน
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(_row(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        setEvolutionId = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & _row(2) & " กรุณาตรวจสอบ!!!")
                        Return
                    End If
                Else
                    MsgBox("พนักงานรหัส " & _row(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    Me.TextBox13.Text = ""
                    Me.TextBox12.Text = ""
                    Return
                End If
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then

                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(_row(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                If _row(1).ToString() = Me.TextBox13.Text Then

                                Else
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim New_frm As New FrmpersonMO
                                    New_frm.StartPosition = FormStartPosition.CenterScreen
                                    New_frm.Text = "เลือกผู้ประเมิน"
                                    New_frm.frm_Find = Me
                                    New_frm.TextBox1.Text = _row(1)
                                    Me.TextBox11.Text = ""
                                    New_frm.ShowDialog()
                                    If Me.TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Return
                                    End If
                                    Me.TextBox13.Text = _row(1).ToString()
                                    evaluatorId = Val(Me.TextBox11.Text)
                                End If
                            Else
                                evaluatorId = ds.Tables("Person").Rows(0)("PersonID")
                                Me.TextBox13.Text = ""
                            End If
                        Else
                            evaluatorId = ds.Tables("Person").Rows(0)("PersonID")
                        End If

                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & _row(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        Me.TextBox13.Text = ""
                        Me.TextBox12.Text = ""
                        Return
                    End If

                End If
                ' If Person5 was empty, evaluatorId here is the previous row's value, and the
                ' check that follows stops the import.
                Call GetEVP_Header_SetEvolutionseft(setEvolutionId, evaluateeId, Me.Txtno.Text, Me.cmbYear.Value, Me.ccmMonth.Value, evaluatorId, _row(3))
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & _row(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    Me.TextBox13.Text = ""
                    Me.TextBox12.Text = ""
                    Return
                End If
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try
                ' As in the checked path, Amount is loaded with whatever query the shared sql
                ' field holds at this point.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try

                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0)("Icom")


                Catch ex As Exception

                End Try
                ' The same two layouts apply, chosen by TypeProcess 91 or the BEL match in chkcom.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = _row(5)
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("mev_sumpoint") = _row(8)
                        dr("Mev_remark") = _row(9)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("ex5") = _row(12)
                        dr("ve4") = _row(13)
                        dr("me3") = _row(14)
                        dr("be2") = _row(15)
                        dr("un1") = _row(16)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = evaluateeId
                        dr("mev_no") = Me.Txtno.Text
                        dr("yea_id") = Me.cmbYear.Value
                        dr("mon_id") = Me.ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = setEvolutionId
                        dr("mev_evl") = evaluatorId
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = If(IsDBNull(_row(5)), _row(5), Trim(_row(5)))
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("mev_sumpoint") = _row(8)
                        dr("Mev_remark") = _row(9)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("ex5") = _row(12)
                        dr("ve4") = _row(13)
                        dr("me3") = _row(14)
                        dr("be2") = _row(15)
                        dr("un1") = _row(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    End If
                Else
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = _row(5)
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        ' In the non-BEL layout, this path also writes mev_sumpoint and Mev_remark
                        ' from columns 8 and 9.
                        dr("mev_sumpoint") = _row(8)
                        dr("Mev_remark") = _row(9)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("hes_pointself") = _row(12)
                        dr("mev_remarkself") = _row(13)
                        ' Here the flag follows mev_sumpoint instead of hes_point. A sum of 12
                        ' gives 1, while 0 or an empty cell gives 0.
                        If Not IsDBNull(dr("mev_sumpoint")) AndAlso dr("mev_sumpoint") > 0 Then
                            dr("vstkpicompany") = 1
                        Else
                            dr("vstkpicompany") = 0
                        End If
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = evaluateeId
                        dr("mev_no") = Me.Txtno.Text
                        dr("yea_id") = Me.cmbYear.Value
                        dr("mon_id") = Me.ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = setEvolutionId
                        dr("mev_evl") = evaluatorId
                        dr("mev_code") = _row(3)
                        dr("headname") = _row(4)
                        dr("hes_point") = _row(5)
                        dr("hes_weigth") = _row(6)
                        dr("hev_Target") = _row(7)
                        dr("mev_sumpoint") = _row(8)
                        dr("Mev_remark") = _row(9)
                        dr("Tarmemo") = _row(10)
                        dr("Ckmemo") = _row(11)
                        dr("hes_pointself") = _row(12)
                        dr("mev_remarkself") = _row(13)
                        If Not IsDBNull(dr("mev_sumpoint")) AndAlso dr("mev_sumpoint") > 0 Then
                            dr("vstkpicompany") = 1
                        Else
                            dr("vstkpicompany") = 0
                        End If
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        Me.daAmount.Update(ds, "Amount")
                    End If
                End If
            Next
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
            ' Unlike the checked path, the remembered duplicate codes are cleared once every row
            ' has been saved.
            Me.TextBox13.Text = ""
            Me.TextBox12.Text = ""
        End If

    End Sub

End Class
