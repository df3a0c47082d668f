' Imports KPI rows for one evaluation period from the first worksheet of an Excel workbook into
' the evaluation tables, with one database save per sheet row. The click handler first checks that
' month, year and evaluation number are filled. It then reads the sheet into a DataTable whose
' column names come from the header row, and binds that table to GridEX1. For each data row it
' turns the evaluee code (column 0), the set code (column 2) and the evaluator code (column 1)
' into IDs, asking the user through FrmpersonMO when a code matches more than one person, and then
' updates or inserts the Amount row through daAmount. CheckBox2 picks one of two passes that
' follow the same steps but hold the IDs in different local variables and write different columns
' outside the BEL/91 path; both share ds, da, daAmount, sql, chkcom and the helper text boxes with
' the rest of the form.
Imports ClosedXML.Excel
Imports System.Collections.Generic
Imports System.IO

Partial Public Class FrmSavepath


    ''' <summary>
    ''' Handles Button20 clicks. Any Exit Sub inside the row loop ends the import at that row, but
    ''' rows handled before it were already written by daAmount.Update and stay saved.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click

        ' In the checked pass, PersonID holds the evaluee and PERsonevl the evaluator of the
        ' current sheet row; the unchecked pass uses PersonID with Yea_idc. These keep their
        ' values from one sheet row to the next unless reassigned, and the picker-reuse rule
        ' relies on that.
        Dim PersonID, PERsonevl As Long
        Dim Yea_idc As Long
        ' Setid is used by the checked pass and Set_id by the unchecked one; both receive the
        ' set_id looked up from the set code in column 2.
        Dim Setid, Set_id As Double
        Dim file As System.IO.FileStream
        Dim fs As System.IO.StreamWriter

        ' All three period fields must be non-empty before the dialog opens; the first empty one
        ' gets focus and nothing is read or written. Later the year and month are read through
        ' cmbYear.Value and ccmMonth.Value, and the evaluation number as Txtno.Text.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If

        ' The filter is set before the pass is chosen, so both passes open the dialog with it.
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"



        ' chkcom is form state that is also overwritten inside the loop by the TN_Icom lookup.
        ' While it holds "vst", the button does nothing at all.
        If chkcom = "vst" Then
            Exit Sub
        End If

        ' CheckBox2 selects the pass; both passes run the same steps in the same order.
        If CheckBox2.Checked = True Then


            ' The grid and its first drop-down are emptied before the new sheet is bound; if there
            ' is no drop-down at index 0, the error is ignored.
            GroupBox7.Visible = True
            GridEX1.ClearStructure()

            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception

            End Try


            ' Errors here are ignored. For example, if ds has no Export table, ds.Tables returns
            ' Nothing and Clear throws, and the import still goes on.
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception

            End Try

            ' The xlsx filter set above is shown first; with "All File" a file that is not a
            ' workbook makes XLWorkbook throw, and the import then stops.
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            ' Cancel leaves everything unchanged, and so does No on the Yes/No confirmation that
            ' follows.
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            ' dt takes its columns from the header row and its rows from the rest of the sheet.
            ' Every value is stored as text because each cell goes in through ToString.
            Dim dt As New DataTable

            Try
                ' The Using block disposes the workbook even when reading throws. Worksheet(1) is
                ' the first sheet by position, whatever its name.
                Using XLWorkbook As New XLWorkbook(OpenFileDialog1.FileName)
                    Dim xlWorksheet As IXLWorksheet = XLWorkbook.Worksheet(1)
                    Dim HasHeaders As Boolean = True
                    ' The first row supplies the column names and every later row is data. Duplicate
                    ' header texts make Columns.Add throw. Data cells past the last header column
                    ' are not read.
                    For Each row As IXLRow In xlWorksheet.Rows()
                        If HasHeaders Then
                            For Each cell As IXLCell In row.Cells
                                dt.Columns.Add(cell.Value.ToString())
                            Next
                            HasHeaders = False
                        Else
                            dt.Rows.Add()
                            Dim i As Integer = 0
                            ' Cells are placed by position. With 17 header cells, columns 1 to 17
                            ' of each data row go to items 0 to 16, and a blank cell becomes an
                            ' empty string. The loop below reads row1(0) to row1(16) by index, so
                            ' the column order in the sheet decides the meaning of each value, not
                            ' the header text.
                            For Each cell As IXLCell In row.Cells(1, dt.Columns.Count)
                                dt.Rows(dt.Rows.Count - 1).Item(i) = cell.Value.ToString()
                                i = i + 1
                            Next
                        End If
                    Next
                End Using
            Catch ex As Exception
                ' Any failure while opening or reading the workbook ends the click here, before
                ' any database write.
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Dim xList As New List(Of ListError)()

            ' result is replaced on each import, so the grid shows only this sheet.
            ' RetrieveStructure asks GridEX1 to build its columns from the newly bound table.
            result = New DataSet
            result.Tables.Add(dt)
            GridEX1.DataSource = result.Tables(0)

            GridEX1.RetrieveStructure()
            Dim row1 As DataRow

            ' TextBox12 and TextBox13 remember the last evaluee and evaluator codes resolved
            ' through the picker. Clearing them here means the first duplicated code of each
            ' import always prompts.
            TextBox12.Text = ""
            TextBox13.Text = ""
            ' Each sheet row is saved on its own. Skipped rows jump to ChkSave1 and the loop goes
            ' on. The sheet needs at least 12 columns for the path below the BEL/91 test and 17
            ' for the BEL/91 path, or reading row1 by index throws.
            For Each row1 In result.Tables(0).Rows

                ' The evaluee must exist with ResignStatus = 1 and chkDeletePerson = 1. If no such
                ' row is found, the sheet row is skipped.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                ' Clearing before each fill keeps Person limited to this query's rows. If the
                ' table does not exist yet, Clear throws and the error is ignored.
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person")
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)
                    ' This second query drops the active and not-deleted filters, so it counts
                    ' every person who shares the code. Example: one active and one resigned
                    ' person with code 1001 give two rows here and the picker opens, even though
                    ' only one of them passed the first check.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(0).ToString(), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person")

                    If ds.Tables("Person").Rows.Count <> 0 Then

                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' TextBox12 holds the last code that was resolved through the picker.
                            ' Repeated rows with that code skip the prompt and keep the PersonID
                            ' chosen earlier. The codes are compared as text.
                            If row1(0).ToString() <> TextBox12.Text Then
                                ' The picker receives this form in frm_Find and the code in its
                                ' TextBox1. After ShowDialog returns, the chosen PersonID is read
                                ' from this form's TextBox11. An empty TextBox11 ends the whole
                                ' import, not just this row.
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim frm As New FrmpersonMO
                                frm.StartPosition = FormStartPosition.CenterScreen
                                frm.Text = "เลือกผู้ถูกประเมิน"

                                frm.frm_Find = Me
                                frm.TextBox1.Text = row1(0)
                                TextBox11.Text = ""
                                frm.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox12.Text = row1(0).ToString()
                                ' Val parses the leading number of the text, so "245" becomes 245,
                                ' which is stored in the Long PersonID.
                                PersonID = Val(TextBox11.Text)
                            Else
                            End If


                        Else

                            ' With exactly one match, the ID is taken directly and TextBox12 is
                            ' cleared, so a later duplicated code prompts again even if it was
                            ' picked before.
                            dr = ds.Tables("Person").Rows(0)
                            PersonID = ds.Tables("Person").Rows(0)("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If
                    ' The set code comes from column 2. Quotes are doubled so that a code such as
                    ' A'1 becomes A''1 inside the literal. Only the first matching set is used.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(row1(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "setid")

                    ' If no set matches the code, the sheet row is skipped.
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        Setid = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & row1(2) & " กรุณาตรวจสอบ!!!")
                        GoTo ChkSave1
                    End If


                Else
                    ' An evaluee code with no active, undeleted person skips this sheet row only.
                    MsgBox("พนักงานรหัส " & row1(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    GoTo ChkSave1
                End If

                ' The evaluator in column 1 must also be active and not flagged as deleted. Unlike
                ' the evaluee, an evaluator that fails this check ends the whole import instead of
                ' skipping the row.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person5")


                If ds.Tables("Person5").Rows.Count <> 0 Then
                    ' The same filtered query runs again into Person5, and Person5's row count
                    ' after it drives the stop checks further down.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person5")
                    If ds.Tables("Person5").Rows.Count <> 0 Then
                        ' As for the evaluee, this unfiltered query counts everyone sharing the
                        ' code. More than one match opens the picker, with a different title, and
                        ' the resolved code is remembered in TextBox13.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person")
                        If ds.Tables("Person").Rows.Count <> 0 Then

                            If ds.Tables("Person").Rows.Count > 1 Then
                                If row1(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim frm As New FrmpersonMO
                                    frm.StartPosition = FormStartPosition.CenterScreen
                                    frm.Text = "เลือกผู้ประเมิน"

                                    frm.frm_Find = Me
                                    frm.TextBox1.Text = row1(1)
                                    TextBox11.Text = ""
                                    frm.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If
                                    TextBox13.Text = row1(1).ToString()
                                    ' If the code equals TextBox13, PERsonevl keeps its earlier
                                    ' value without prompting, the same reuse rule as for the
                                    ' evaluee.
                                    PERsonevl = Val(TextBox11.Text)
                                Else
                                End If
                            Else
                                PERsonevl = ds.Tables("Person").Rows(0)("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            PERsonevl = ds.Tables("Person").Rows(0)("PersonID")
                        End If

                    End If

                    ' Person5 still holds the filtered evaluator lookup here. If it is empty, both
                    ' picker memories are cleared and the import stops.
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & row1(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If

                End If

                ' Runs for every row that gets this far, with the set, evaluee, evaluation number,
                ' year, month, evaluator and the column 3 code. It runs before Amount is loaded
                ' below.
                GetEVP_Header_SetEvolutionseftpo(Setid, PersonID, Txtno.Text, cmbYear.Value, ccmMonth.Value, PERsonevl, row1(3))


                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & row1(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                ' Amount is cleared and reloaded so that its row count below decides between
                ' updating the first row and inserting a new one.
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception
                End Try
                daAmount.GetDataset(ds, sql, "Amount")

                ' chkcom becomes "BEL" when TN_Icom has that row. When it has none, Rows(0)
                ' throws, the error is ignored and chkcom keeps its previous value. Because chkcom
                ' is form state, the value set here also feeds the "vst" test on the next click.
                Try
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Casecus")
                    chkcom = ds.Tables("Casecus").Rows(0)("Icom")
                Catch ex As Exception
                End Try

                ' TypeProcess 91 or a BEL company takes the full path: there is no check against
                ' existing evaluations, and columns 3 to 16 are all written. Any other setup takes
                ' the guarded path below.
                If (LoginTime.TypeProcess = 91) Or (chkcom = "BEL") Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then

                        ' The first Amount row is edited in place. Its key fields (person, period,
                        ' set, evaluator) are left as loaded.
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        dr("hes_point") = row1(5)
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        dr("mev_sumpoint") = row1(8)
                        dr("Mev_remark") = row1(9)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        dr("ex5") = row1(12)
                        dr("ve4") = row1(13)
                        dr("me3") = row1(14)
                        dr("be2") = row1(15)
                        dr("un1") = row1(16)

                        ' EndCurrentEdit commits any pending edit held by the form's binding on
                        ' Amount, so daAmount.Update sees the new values.
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else

                        ' A new row gets the period keys from the form, the logged-in company,
                        ' zero in both approval flags, and the set and evaluator resolved above.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = PersonID
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = Setid
                        dr("mev_evl") = PERsonevl
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        ' hes_point is trimmed only on insert; the update path stores the text as
                        ' read.
                        dr("hes_point") = Trim(row1(5))
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        dr("mev_sumpoint") = row1(8)
                        dr("Mev_remark") = row1(9)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        dr("ex5") = row1(12)
                        dr("ve4") = row1(13)
                        dr("me3") = row1(14)
                        dr("be2") = row1(15)
                        dr("un1") = row1(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If
                Else
                    ' Looks for an existing evaluation with the same year, month, evaluation
                    ' number, evaluee, set and evaluator. The numeric values go in unquoted, and
                    ' only the evaluation number is quoted, with its quotes doubled.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'   and    PersonID = " & PersonID & " and set_id =" & Setid & " and mev_evl = " & PERsonevl & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception
                    End Try

                    da_table.GetDataset(ds_table, sqlStr, "ckP")
                    ' Not applies only to the comparison, so the lock holds unless chkcom is
                    ' "Yong" or TextBox7 holds "UN". Example: with chkcom "ABC", TextBox7 "X" and
                    ' one EVP_MainEvolution row found, a message is shown and the sheet row is
                    ' skipped.
                    If Not chkcom = "Yong" And TextBox7.Text <> "UN" Then
                        If ds_table.Tables("ckP").Rows.Count > 0 Then
                            Dim Show123 As String = "มีการประเมินผลพนักงานรหัสนี้ " & row1(0) & " มีผู้ประเมินคือพนักงานรหัส " & row1(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0)("mev_code") & "" & _
                                                "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & _
                                                "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                            MsgBox("" & Show123 & "")
                            GoTo ChkSave1
                        End If
                    End If

                    ' On this path only columns 3 to 7, 10 and 11 are written. mev_sumpoint and
                    ' Mev_remark (columns 8 and 9) are left untouched on update and not set on
                    ' insert.
                    If ds.Tables("Amount").Rows.Count <> 0 Then

                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        dr("hes_point") = row1(5)
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)

                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = PersonID
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = Setid
                        dr("mev_evl") = PERsonevl
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        dr("hes_point") = row1(5)
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If
' Skipped rows land here and the loop moves to the next sheet row.
ChkSave1:
            Next

            ' Shown after the loop ends, including when some rows were skipped with a message.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")


        Else
            ' The unchecked pass repeats the checked one step by step. Here the set and evaluator
            ' IDs live in Set_id and Yea_idc, and its guarded path also writes mev_sumpoint and
            ' Mev_remark.
            GroupBox7.Visible = True
            GridEX1.ClearStructure()

            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception

            End Try


            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception

            End Try

            ' The filter set before the branch still applies; only the start folder and filter
            ' index are set again here.
            OpenFileDialog1.InitialDirectory = "c:\"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
            Dim dt As New DataTable

            Try
                ' The sheet is read exactly as in the checked pass: the header row gives the
                ' column names, and later rows fill text cells by position.
                Using XLWorkbook As New XLWorkbook(OpenFileDialog1.FileName)
                    Dim xlWorksheet As IXLWorksheet = XLWorkbook.Worksheet(1)
                    Dim HasHeaders As Boolean = True
                    For Each row As IXLRow In xlWorksheet.Rows()
                        If HasHeaders Then
                            For Each cell As IXLCell In row.Cells
                                dt.Columns.Add(cell.Value.ToString())
                            Next
                            HasHeaders = False
                        Else
                            dt.Rows.Add()
                            Dim i As Integer = 0
                            For Each cell As IXLCell In row.Cells(1, dt.Columns.Count)
                                dt.Rows(dt.Rows.Count - 1).Item(i) = cell.Value.ToString()
                                i = i + 1
                            Next
                        End If
                    Next
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Dim xList As New List(Of ListError)()

            result = New DataSet
            result.Tables.Add(dt)
            GridEX1.DataSource = result.Tables(0)

            GridEX1.RetrieveStructure()
            Dim row1 As DataRow

            ' Picker memory is reset, so the first duplicated code of this import always prompts.
            TextBox12.Text = ""
            TextBox13.Text = ""
            ' Same per-row flow and column indexes as the checked pass; skipped rows jump to
            ' ChkSave2.
            For Each row1 In result.Tables(0).Rows

                ' The evaluee must be active and not flagged as deleted. If not, the sheet row is
                ' skipped.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person")
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)
                    ' The unfiltered query counts every person with this code, including resigned
                    ' or deleted ones, to decide whether the picker is needed.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(0).ToString(), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person")

                    If ds.Tables("Person").Rows.Count <> 0 Then

                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' A repeat of the code picked last keeps the earlier PersonID without
                            ' prompting.
                            If row1(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim frm As New FrmpersonMO
                                frm.StartPosition = FormStartPosition.CenterScreen
                                frm.Text = "เลือกผู้ถูกประเมิน"

                                frm.frm_Find = Me
                                frm.TextBox1.Text = row1(0)
                                TextBox11.Text = ""
                                frm.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox12.Text = row1(0).ToString()
                                PersonID = Val(TextBox11.Text)

                            Else
                            End If


                        Else

                            dr = ds.Tables("Person").Rows(0)
                            PersonID = ds.Tables("Person").Rows(0)("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If
                    ' The set code in column 2 is looked up with its quotes doubled, and only the
                    ' first match is used.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(row1(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "setid")

                    ' If no set matches, the sheet row is skipped.
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        ' In this pass Set_id, not Setid, carries the set. The header call and the
                        ' new rows below use it.
                        Set_id = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & row1(2) & " กรุณาตรวจสอบ!!!")
                        GoTo ChkSave2
                    End If


                Else
                    MsgBox("พนักงานรหัส " & row1(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    GoTo ChkSave2
                End If

                ' An evaluator that is not active or is flagged as deleted ends the import, as in
                ' the checked pass.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person5")


                If ds.Tables("Person5").Rows.Count <> 0 Then
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Person5")
                    If ds.Tables("Person5").Rows.Count <> 0 Then
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row1(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person")
                        If ds.Tables("Person").Rows.Count <> 0 Then

                            If ds.Tables("Person").Rows.Count > 1 Then
                                If row1(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim frm As New FrmpersonMO
                                    frm.StartPosition = FormStartPosition.CenterScreen
                                    frm.Text = "เลือกผู้ประเมิน"

                                    frm.frm_Find = Me
                                    frm.TextBox1.Text = row1(1)
                                    TextBox11.Text = ""
                                    frm.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If
                                    TextBox13.Text = row1(1).ToString()
                                    ' Yea_idc receives the evaluator's PersonID chosen in the
                                    ' picker. It is later passed as the evaluator and stored in
                                    ' mev_evl.
                                    Yea_idc = Val(TextBox11.Text)
                                Else
                                End If
                            Else
                                Yea_idc = ds.Tables("Person").Rows(0)("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            Yea_idc = ds.Tables("Person").Rows(0)("PersonID")
                        End If

                    End If

                    ' An empty filtered evaluator lookup clears both picker memories and stops the
                    ' import.
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & row1(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If

                End If

                ' Same header call as the checked pass, with Set_id and Yea_idc.
                GetEVP_Header_SetEvolutionseftpo(Set_id, PersonID, Txtno.Text, cmbYear.Value, ccmMonth.Value, Yea_idc, row1(3))


                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & row1(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                ' Amount is reloaded so that its row count picks update or insert for this sheet
                ' row.
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception
                End Try
                daAmount.GetDataset(ds, sql, "Amount")

                Try
                    ' chkcom becomes "BEL" only when TN_Icom has that row; otherwise the error is
                    ' ignored and the old value stays.
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds, sql, "Casecus")
                    chkcom = ds.Tables("Casecus").Rows(0)("Icom")
                Catch ex As Exception
                End Try

                ' TypeProcess 91 or BEL skips the existing-evaluation lock and writes columns 3 to
                ' 16.
                If (LoginTime.TypeProcess = 91) Or (chkcom = "BEL") Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then

                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        dr("hes_point") = row1(5)
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        dr("mev_sumpoint") = row1(8)
                        dr("Mev_remark") = row1(9)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        dr("ex5") = row1(12)
                        dr("ve4") = row1(13)
                        dr("me3") = row1(14)
                        dr("be2") = row1(15)
                        dr("un1") = row1(16)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else

                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = PersonID
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = Set_id
                        dr("mev_evl") = Yea_idc
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        ' As in the checked pass, hes_point is trimmed only when a new row is
                        ' inserted.
                        dr("hes_point") = Trim(row1(5))
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        dr("mev_sumpoint") = row1(8)
                        dr("Mev_remark") = row1(9)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        dr("ex5") = row1(12)
                        dr("ve4") = row1(13)
                        dr("me3") = row1(14)
                        dr("be2") = row1(15)
                        dr("un1") = row1(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If
                Else
                    ' The lookup for an existing evaluation uses Yea_idc as mev_evl.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'   and    PersonID = " & PersonID & " and set_id =" & Set_id & " and mev_evl = " & Yea_idc & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception
                    End Try

                    da_table.GetDataset(ds_table, sqlStr, "ckP")
                    ' The lock holds unless chkcom is "Yong" or TextBox7 holds "UN"; a locked row
                    ' is skipped with a message.
                    If Not chkcom = "Yong" And TextBox7.Text <> "UN" Then
                        If ds_table.Tables("ckP").Rows.Count > 0 Then
                            Dim Show123 As String = "มีการประเมินผลพนักงานรหัสนี้ " & row1(0) & " มีผู้ประเมินคือพนักงานรหัส " & row1(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0)("mev_code") & "" & _
                                                "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & _
                                                "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                            MsgBox("" & Show123 & "")
                            GoTo ChkSave2
                        End If
                    End If

                    If ds.Tables("Amount").Rows.Count <> 0 Then

                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        dr("hes_point") = row1(5)
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        ' If assigning the column 8 text throws, for example because the column
                        ' type cannot take that text, 0 is stored instead and the save goes on.
                        ' Example: a blank cell arrives as an empty string; if that assignment
                        ' fails, mev_sumpoint becomes 0.
                        Try
                            dr("mev_sumpoint") = row1(8)
                        Catch ex As Exception
                            dr("mev_sumpoint") = 0
                        End Try

                        ' Unlike the checked pass, this path also writes the remark from column 9
                        ' on update.
                        dr("Mev_remark") = row1(9)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' The inserted row gets the same keys and zero approvals as on the full
                        ' path, with Set_id and Yea_idc, plus columns 3 to 11 and the same 0
                        ' fallback for mev_sumpoint.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = PersonID
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = Set_id
                        dr("mev_evl") = Yea_idc
                        dr("mev_code") = row1(3)
                        dr("headname") = row1(4)
                        dr("hes_point") = row1(5)
                        dr("hes_weigth") = row1(6)
                        dr("hev_Target") = row1(7)
                        Try
                            dr("mev_sumpoint") = row1(8)
                        Catch ex As Exception
                            dr("mev_sumpoint") = 0
                        End Try
                        dr("Mev_remark") = row1(9)
                        dr("Tarmemo") = row1(10)
                        dr("Ckmemo") = row1(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If
ChkSave2:
            Next

            ' Shown once the loop ends, whether or not rows were skipped.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")


        End If

    End Sub

End Class
