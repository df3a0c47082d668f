' Imports evaluation rows from the first worksheet of an .xlsx file and stores them against the
' month, year and number chosen on the form. Button19_Click checks those inputs and reads the
' sheet into a DataTable whose column names come from the header row, then shows it in GridEX1.
' For each data row it resolves the evaluee code in column 0 and the evaluator code in column 1 to
' person IDs, asking the user through FrmpersonMO when a code matches several people, and looks up
' the set code in column 2. It then calls GetEVP_Header_SetEvolutionseftper and reloads the Amount
' table, which it either updates or extends with a new row. The form fields ds, sql, dr and
' chkcom, and the text boxes TextBox11 to TextBox13, carry state between these steps and from one
' row to the next. CheckBox2 chooses between two nearly identical branches that differ in which
' sheet columns they store.
Imports System.IO
Imports Janus.Windows.GridEX
Imports ClosedXML.Excel
Imports System.Collections.Generic
Imports FileHelpers
Imports System.Data.OleDb
Imports System.Math
Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each failed input check focuses the empty control and returns before any file is opened. The
    ''' month, year and number checked here go into every stored row and into the
    ''' duplicate-evaluation query further down.
    ''' </summary>
    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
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
        ' The filter and start folder are set once here for both branches. Only the checked branch
        ' sets Filter, so the unchecked branch relies on this line.
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        ' When chkcom holds "vst", the click does nothing. chkcom is a form field that the import
        ' itself overwrites with the TN_Icom result, so its value can carry over from an earlier
        ' click.
        If chkcom = "vst" Then Exit Sub
        ' Both branches follow the same steps: read the sheet, then resolve, look up and write one
        ' row at a time. In the final write path, only the unchecked branch stores mev_sumpoint
        ' and Mev_remark.
        If CheckBox2.Checked = True Then
            GroupBox7.Visible = True
            ' Clearing the grid structure first means RetrieveStructure later builds the columns
            ' from the new sheet alone. Asking for dropdown 0 is wrapped in a Try, so a grid with
            ' no dropdown does not stop the click.
            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception
            End Try

            ' Both the Dispose and the Clear sit under an empty Catch, so a missing Export table
            ' is ignored and the import goes on.
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception
            End Try
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            ' Cancel in the file dialog, or No in the confirmation that follows, leaves the click
            ' before anything is read or written.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' key, set_id and kckey are declared outside the row loop. A row that does not
            ' reassign one of them reuses the value from an earlier row.
            Dim key As Long
            Dim set_id As Double
            Dim kckey As Long
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim dtexcel As New DataTable
            Using workbook As New XLWorkbook(OpenFileDialog1.FileName)

                ' Only the first worksheet is read. The first row the loop visits becomes the
                ' header, and every later row becomes a data row.
                Dim ws = workbook.Worksheet(1)
                Dim hasHeader As Boolean = True
                Dim firstCol As Integer = 0
                For Each row In ws.Rows()
                    If hasHeader Then
                        For Each cell In row.Cells()
                            ' Column numbers start at 1, so 0 means the start column has not been
                            ' recorded yet. Example: a header in columns C to F gives firstCol 3
                            ' and four DataTable columns. Each data row is then read from column 3
                            ' to column 6.
                            If firstCol = 0 Then firstCol = cell.Address.ColumnNumber
                            ' Each header cell becomes a DataTable column named after its text.
                            ' The code after the loop reads these columns by position, from 0 up
                            ' to 16, so the header has to span at least 17 cells for every index
                            ' to exist.
                            dtexcel.Columns.Add(cell.Value.ToString())
                        Next
                        hasHeader = False
                    Else
                        ' An empty row is added first and then filled by position through
                        ' Rows.Count - 1. Cells before firstCol are never read.
                        dtexcel.Rows.Add()
                        Dim i As Integer = 0
                        For Each cell In row.Cells(firstCol, firstCol + dtexcel.Columns.Count - 1)
                            ' Values go in by sheet column and as text, an empty cell as "", so
                            ' columns line up with the header. Cells past the header are not read.
                            dtexcel.Rows(dtexcel.Rows.Count - 1)(i) = cell.Value.ToString()
                            i = i + 1
                        Next
                    End If
                Next
            End Using
            Dim readExcels2 As New List(Of ListError)
            result = New DataSet

            ' The DataTable is placed in a new DataSet held in the form field result, and the grid
            ' is bound to it. The loop below walks that same table, so the rows shown in the grid
            ' are the rows imported.
            result.Tables.Add(dtexcel)
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim i1 As Integer = 0
            ' TextBox12 and TextBox13 remember the last evaluee and evaluator codes settled
            ' through the picker. Clearing them means the first duplicate code in this file always
            ' opens the picker.
            TextBox12.Text = ""
            TextBox13.Text = ""
            ' The steps for each row run in a fixed order: evaluee, set code, evaluator, header
            ' call, Amount reload, company check, write. Any failed lookup ends the whole click
            ' with Exit Sub, so rows after it are not processed. Rows already written stay
            ' written.
            For Each dtExcelrow1 As DataRow In result.Tables(0).Rows
                ' Replace doubles single quotes so a code containing one stays inside the string
                ' literal. The status filters limit this first match, and when nothing matches,
                ' the import stops at this row.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow1(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch : End Try
                ' da.GetDataset fills the named table in ds with the query. The Clear before it
                ' keeps rows from the previous lookup out of the count tested next.
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then

                    dr = ds.Tables("Person").Rows(0)
                    ' The second query drops the status filters. A code that matches one active
                    ' person can therefore still match several people in total, and then the
                    ' picker decides.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow1(0).ToString(), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' TextBox12 holds the last code resolved through the picker, so later
                            ' rows with the same code skip the dialog and reuse key from that
                            ' pick. The codes are compared as text.
                            If dtExcelrow1(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                ' The picker gets this form as frm_Find and the code in its
                                ' TextBox1. After ShowDialog, the chosen ID is read back from this
                                ' form's TextBox11, which is blanked first, so a blank value
                                ' afterwards means nothing was chosen.
                                Dim frm4 As New FrmpersonMO
                                frm4.StartPosition = FormStartPosition.CenterScreen
                                frm4.Text = "เลือกผู้ถูกประเมิน"
                                frm4.frm_Find = Me
                                frm4.TextBox1.Text = (dtExcelrow1(0))
                                TextBox11.Text = ""
                                frm4.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox12.Text = dtExcelrow1(0).ToString()
                                ' Val reads the leading number of the picked text. Example: "123"
                                ' gives 123.
                                key = Val(TextBox11.Text)
                            Else

                            End If
                        Else
                            ' With exactly one match, its PersonID is used directly. Clearing
                            ' TextBox12 means a duplicate code seen before prompts again. Example:
                            ' rows A (duplicate), A, B (single), A give a prompt on the first A,
                            ' no prompt on the second, and a new prompt on the last A.
                            dr = ds.Tables("Person").Rows(0)
                            key = ds.Tables("Person").Rows(0)("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If
                    ' An unknown set code stops the import at this row.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(dtExcelrow1(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "setid", False)
                    ' set_id is stored as a Double and goes into the Amount row and into the
                    ' duplicate-evaluation query.
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        set_id = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & dtExcelrow1(2) & " กรุณาตรวจสอบ!!!")
                        Exit Sub
                    End If
                Else
                    ' An evaluee code with no active, non-deleted person ends the import. Both
                    ' remembered codes are reset first.
                    MsgBox("พนักงานรหัส " & dtExcelrow1(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                ' The evaluator code in column 1 is checked against the same status filters.
                ' Person5 keeps that result, and the later checks read its row count.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow1(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch : End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow1(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then
                        ' This repeats the evaluee's two-step match for the evaluator. Here
                        ' TextBox13 is the remembered code and kckey receives the ID.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow1(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch : End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                If dtExcelrow1(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim frm4 As New FrmpersonMO
                                    frm4.StartPosition = FormStartPosition.CenterScreen
                                    frm4.Text = "เลือกผู้ประเมิน"
                                    frm4.frm_Find = Me
                                    frm4.TextBox1.Text = (dtExcelrow1(1))
                                    TextBox11.Text = ""
                                    frm4.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If
                                    TextBox13.Text = dtExcelrow1(1).ToString()
                                    ' kckey is stored as mev_evl, and it selects the existing
                                    ' evaluation in the query used by the other write path.
                                    kckey = Val(TextBox11.Text)
                                Else

                                End If
                            Else
                                kckey = ds.Tables("Person").Rows(0)("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            kckey = ds.Tables("Person").Rows(0)("PersonID")
                        End If

                    End If

                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & dtExcelrow1(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If
                ' This passes the resolved set, evaluee and evaluator IDs, the form's number, year
                ' and month, and the row's column 3 value. It runs before the write for the row.
                GetEVP_Header_SetEvolutionseftper(set_id, key, Txtno.Text, cmbYear.Value, ccmMonth.Value, kckey, dtExcelrow1(3))

                ' If no active evaluator was found, the import stops here, after the header call
                ' has already run for this row.
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & dtExcelrow1(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                Try
                    ds.Tables("Amount").Clear()
                Catch : End Try

                ' Amount is cleared and then refilled through daAmount for this row. If it comes
                ' back with a row, the first one is updated; if it comes back empty, a new row is
                ' added.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try
                    ' If TN_Icom has no BEL row, Rows(0) throws and the surrounding Catch keeps
                    ' the previous chkcom. Otherwise chkcom becomes "BEL", and that value also
                    ' stays in place for line-level checks on later clicks.
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0)("Icom")
                Catch : End Try
                ' When the process type is 91 or the company check returned BEL, the row is
                ' written in full, from column 3 to column 16, with no check for an existing
                ' evaluation.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        ' Sheet columns 3 to 16 go to the Amount fields in a fixed order, so the
                        ' order of the sheet's columns decides which field each value lands in.
                        ' The column names in the header are not used for this.
                        dr("mev_code") = dtExcelrow1(3)
                        dr("headname") = dtExcelrow1(4)
                        dr("hes_point") = dtExcelrow1(5)
                        dr("hes_weigth") = dtExcelrow1(6)
                        dr("hev_Target") = dtExcelrow1(7)
                        dr("mev_sumpoint") = dtExcelrow1(8)
                        dr("Mev_remark") = dtExcelrow1(9)
                        dr("Tarmemo") = dtExcelrow1(10)
                        dr("Ckmemo") = dtExcelrow1(11)
                        dr("ex5") = dtExcelrow1(12)
                        dr("ve4") = dtExcelrow1(13)
                        dr("me3") = dtExcelrow1(14)
                        dr("be2") = dtExcelrow1(15)
                        dr("un1") = dtExcelrow1(16)
                        ' EndCurrentEdit ends any pending edit on the Amount binding before
                        ' daAmount.Update receives the table.
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' A new row takes its keys from the lookups (key, set_id, kckey), from the
                        ' form, and from LoginTime.ID_Company. Both approval flags start at 0.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = key
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = kckey
                        dr("mev_code") = dtExcelrow1(3)
                        dr("headname") = dtExcelrow1(4)
                        ' hes_point is trimmed only when a row is inserted. The update path above
                        ' stores the text as it is.
                        dr("hes_point") = Trim(dtExcelrow1(5))
                        dr("hes_weigth") = dtExcelrow1(6)
                        dr("hev_Target") = dtExcelrow1(7)
                        dr("mev_sumpoint") = dtExcelrow1(8)
                        dr("Mev_remark") = dtExcelrow1(9)
                        dr("Tarmemo") = dtExcelrow1(10)
                        dr("Ckmemo") = dtExcelrow1(11)
                        dr("ex5") = dtExcelrow1(12)
                        dr("ve4") = dtExcelrow1(13)
                        dr("me3") = dtExcelrow1(14)
                        dr("be2") = dtExcelrow1(15)
                        dr("un1") = dtExcelrow1(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                Else
                    Dim ckevdiff As String
                    ' The query looks for an evaluation that already exists with the same year,
                    ' month, number, evaluee, set and evaluator. Txtno has its quotes doubled, and
                    ' the IDs are appended as numbers.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'   and    PersonID = " & key & " and set_id =" & set_id & " and mev_evl = " & kckey & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch : End Try
                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)
                    ' When chkcom is not "Yong" and TextBox7 is not "UN", an existing evaluation
                    ' makes the code show a message and skip only this row with Continue For. The
                    ' loop then goes on, and the final message still appears.
                    If chkcom <> "Yong" Then
                        If TextBox7.Text <> "UN" Then
                            If ds_table.Tables("ckP").Rows.Count > 0 Then
                                ckevdiff = "มีการประเมินผลพนักงานรหัสนี้ " & dtExcelrow1(0) & " มีผู้ประเมินคือพนักงานรหัส " & dtExcelrow1(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                                MsgBox("" & ckevdiff & "")
                                Continue For
                            End If
                        End If
                    End If
                    ' This path stores columns 3 to 7, 10 and 11 only. The score, remark and
                    ' rating columns of the sheet are not written.
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = dtExcelrow1(3)
                        dr("headname") = dtExcelrow1(4)
                        dr("hes_point") = dtExcelrow1(5)
                        dr("hes_weigth") = dtExcelrow1(6)
                        dr("hev_Target") = dtExcelrow1(7)
                        dr("Tarmemo") = dtExcelrow1(10)
                        dr("Ckmemo") = dtExcelrow1(11)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' Insert path: the keys and approval flags are set as in the full write,
                        ' but only the reduced set of sheet columns is stored.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = key
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = kckey
                        dr("mev_code") = dtExcelrow1(3)
                        dr("headname") = dtExcelrow1(4)
                        dr("hes_point") = dtExcelrow1(5)
                        dr("hes_weigth") = dtExcelrow1(6)
                        dr("hev_Target") = dtExcelrow1(7)
                        dr("Tarmemo") = dtExcelrow1(10)
                        dr("Ckmemo") = dtExcelrow1(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If
            Next
            ' The message is shown once every row has been processed or skipped. A lookup failure
            ' leaves the click earlier, and then this message does not appear.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

        Else
            ' The unchecked branch repeats the reading and lookup steps above. In its final write
            ' path it also stores mev_sumpoint and Mev_remark.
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
            OpenFileDialog1.InitialDirectory = "c:\"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Dim key As Long
            Dim set_id As Double
            Dim kckey As Long
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim dtexcel As New DataTable
            Using workbook As New XLWorkbook(OpenFileDialog1.FileName)

                Dim ws = workbook.Worksheet(1)
                Dim hasHeader As Boolean = True
                Dim firstCol As Integer = 0
                ' Header handling is the same as above: the first row visited names the columns,
                ' and data cells are read from firstCol across as many columns as the header has.
                For Each row In ws.Rows()
                    If hasHeader Then
                        For Each cell In row.Cells()
                            If firstCol = 0 Then firstCol = cell.Address.ColumnNumber
                            dtexcel.Columns.Add(cell.Value.ToString())
                        Next
                        hasHeader = False
                    Else
                        dtexcel.Rows.Add()
                        Dim i As Integer = 0
                        For Each cell In row.Cells(firstCol, firstCol + dtexcel.Columns.Count - 1)
                            dtexcel.Rows(dtexcel.Rows.Count - 1)(i) = cell.Value.ToString()
                            i = i + 1
                        Next
                    End If
                Next
            End Using
            Dim readExcels2 As New List(Of ListError)
            result = New DataSet

            result.Tables.Add(dtexcel)
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim i2 As Integer = 0
            TextBox12.Text = ""
            TextBox13.Text = ""
            ' Each row goes through the same sequence as in the checked branch: evaluee, set code,
            ' evaluator, header call, Amount reload, then write.
            For Each dtExcelrow2 As DataRow In result.Tables(0).Rows
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow2(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch : End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)
                    ' The match without status filters counts every person with this code, and
                    ' more than one match opens the picker.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow2(0).ToString(), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' TextBox12 works as in the checked branch, so a repeated code
                            ' reuses the earlier pick.
                            If dtExcelrow2(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim frm4 As New FrmpersonMO
                                frm4.StartPosition = FormStartPosition.CenterScreen
                                frm4.Text = "เลือกผู้ถูกประเมิน"
                                frm4.frm_Find = Me
                                ' The row's evaluee code is sent to the picker. The chosen ID
                                ' comes back through TextBox11 on this form.
                                frm4.TextBox1.Text = (dtExcelrow2(0))
                                TextBox11.Text = ""
                                frm4.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If
                                TextBox12.Text = dtExcelrow2(0).ToString()
                                key = Val(TextBox11.Text)
                            Else

                            End If
                        Else
                            dr = ds.Tables("Person").Rows(0)
                            key = ds.Tables("Person").Rows(0)("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If


                    ' An unknown set code ends the import at this row. Rows written before it stay
                    ' written.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(dtExcelrow2(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        set_id = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & dtExcelrow2(2) & " กรุณาตรวจสอบ!!!")
                        Exit Sub
                    End If
                Else
                    MsgBox("พนักงานรหัส " & dtExcelrow2(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If


                ' The evaluator lookup keeps its active-only result in Person5, and the checks
                ' after the header call read it.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow2(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch : End Try
                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow2(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then
                        ' When the evaluator code matches several people, TextBox13 prevents a
                        ' prompt for a code that repeats the last pick. In that case kckey keeps
                        ' that pick's ID.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(dtExcelrow2(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch : End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                If dtExcelrow2(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim frm4 As New FrmpersonMO
                                    frm4.StartPosition = FormStartPosition.CenterScreen
                                    frm4.Text = "เลือกผู้ประเมิน"
                                    frm4.frm_Find = Me
                                    frm4.TextBox1.Text = (dtExcelrow2(1))
                                    TextBox11.Text = ""
                                    frm4.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If
                                    TextBox13.Text = dtExcelrow2(1).ToString()
                                    kckey = Val(TextBox11.Text)
                                Else

                                End If
                            Else
                                kckey = ds.Tables("Person").Rows(0)("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            kckey = ds.Tables("Person").Rows(0)("PersonID")
                        End If

                    End If

                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & dtExcelrow2(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If
                ' The header call gets the same arguments as in the checked branch, with column 3
                ' of this row.
                GetEVP_Header_SetEvolutionseftper(set_id, key, Txtno.Text, cmbYear.Value, ccmMonth.Value, kckey, dtExcelrow2(3))
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & dtExcelrow2(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If
                Try
                    ds.Tables("Amount").Clear()
                Catch : End Try
                ' Amount is reloaded for the current row. Its row count decides between an update
                ' and an insert.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch : End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    ' As above, a missing BEL row leaves chkcom unchanged because the exception is
                    ' caught.
                    chkcom = ds.Tables("Casecus").Rows(0)("Icom")
                Catch : End Try
                ' With process type 91 or BEL, columns 3 to 16 are written without the
                ' existing-evaluation check.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = dtExcelrow2(3)
                        dr("headname") = dtExcelrow2(4)
                        dr("hes_point") = dtExcelrow2(5)
                        dr("hes_weigth") = dtExcelrow2(6)
                        dr("hev_Target") = dtExcelrow2(7)
                        dr("mev_sumpoint") = dtExcelrow2(8)
                        dr("Mev_remark") = dtExcelrow2(9)
                        dr("Tarmemo") = dtExcelrow2(10)
                        dr("Ckmemo") = dtExcelrow2(11)
                        dr("ex5") = dtExcelrow2(12)
                        dr("ve4") = dtExcelrow2(13)
                        dr("me3") = dtExcelrow2(14)
                        dr("be2") = dtExcelrow2(15)
                        dr("un1") = dtExcelrow2(16)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = key
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = kckey
                        dr("mev_code") = dtExcelrow2(3)
                        dr("headname") = dtExcelrow2(4)
                        ' As in the checked branch, hes_point is trimmed only when a row is
                        ' inserted.
                        dr("hes_point") = Trim(dtExcelrow2(5))
                        dr("hes_weigth") = dtExcelrow2(6)
                        dr("hev_Target") = dtExcelrow2(7)
                        dr("mev_sumpoint") = dtExcelrow2(8)
                        dr("Mev_remark") = dtExcelrow2(9)
                        dr("Tarmemo") = dtExcelrow2(10)
                        dr("Ckmemo") = dtExcelrow2(11)
                        dr("ex5") = dtExcelrow2(12)
                        dr("ve4") = dtExcelrow2(13)
                        dr("me3") = dtExcelrow2(14)
                        dr("be2") = dtExcelrow2(15)
                        dr("un1") = dtExcelrow2(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                Else
                    Dim ckevdiff As String
                    ' This finds an existing evaluation for the same period, number, evaluee, set
                    ' and evaluator. Such a row blocks the write unless chkcom is "Yong" or
                    ' TextBox7 reads "UN".
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'   and    PersonID = " & key & " and set_id =" & set_id & " and mev_evl = " & kckey & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch : End Try
                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)
                    If chkcom <> "Yong" Then
                        If TextBox7.Text <> "UN" Then
                            If ds_table.Tables("ckP").Rows.Count > 0 Then
                                ckevdiff = "มีการประเมินผลพนักงานรหัสนี้ " & dtExcelrow2(0) & " มีผู้ประเมินคือพนักงานรหัส " & dtExcelrow2(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                                MsgBox("" & ckevdiff & "")
                                ' Continue For skips only this row. The loop keeps going and still
                                ' ends with the saved message.
                                Continue For
                            End If
                        End If
                    End If
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = dtExcelrow2(3)
                        dr("headname") = dtExcelrow2(4)
                        dr("hes_point") = dtExcelrow2(5)
                        dr("hes_weigth") = dtExcelrow2(6)
                        dr("hev_Target") = dtExcelrow2(7)
                        ' If the sheet text cannot be stored in mev_sumpoint, the exception is
                        ' caught and 0 is stored in its place, so the row is still saved.
                        Try
                            dr("mev_sumpoint") = dtExcelrow2(8)
                        Catch ex As Exception
                            dr("mev_sumpoint") = 0
                        End Try

                        ' This branch also stores Mev_remark from column 9, which the checked
                        ' branch leaves out of this path.
                        dr("Mev_remark") = dtExcelrow2(9)
                        dr("Tarmemo") = dtExcelrow2(10)
                        dr("Ckmemo") = dtExcelrow2(11)

                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' The new row gets the same keys and zero approval flags as the other
                        ' insert paths. mev_sumpoint again falls back to 0.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = key
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = kckey
                        dr("mev_code") = dtExcelrow2(3)
                        dr("headname") = dtExcelrow2(4)
                        dr("hes_point") = dtExcelrow2(5)
                        dr("hes_weigth") = dtExcelrow2(6)
                        dr("hev_Target") = dtExcelrow2(7)
                        Try
                            dr("mev_sumpoint") = dtExcelrow2(8)
                        Catch ex As Exception
                            dr("mev_sumpoint") = 0
                        End Try

                        dr("Mev_remark") = dtExcelrow2(9)
                        dr("Tarmemo") = dtExcelrow2(10)
                        dr("Ckmemo") = dtExcelrow2(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If
            Next
            ' The saved message is shown once, after the last row has been handled.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

        End If

    End Sub
End Class
