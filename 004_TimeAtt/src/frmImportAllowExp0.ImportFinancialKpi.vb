' Imports a spreadsheet of evaluation KPI figures into the database for the round chosen in
' ccmMonth, cmbYear and Txtno, and lets the user view, delete or export data for that round.
' Button53 reads the first worksheet into a DataTable and shows it in GridEX1. It then walks the
' rows, turning the employee and supervisor codes into PersonIDs, asking through FrmpersonMO when
' a code is shared. For each row it loads the matching Amount row and updates it or inserts one
' through daAmount. The form-level fields ds, ds_table, sql, dr and chkcom are shared by every
' handler, and TextBox11 to TextBox13 carry picker results and cached codes from row to row.
' FarmperKeys turns the three codes typed into the form into ids for the view in Button51 and the
' delete in Button52. Button46 fills the Export table before calling the export routine.
Imports System.IO
Imports ClosedXML.Excel
Imports System.Data.SqlClient
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles the import, one Excel row at a time. CheckBox2 picks between two layouts that share
    ''' the same reading and person lookups. Each row is written by its own daAmount.Update call, so
    ''' any Exit Sub partway through leaves the rows before it already saved in the database.
    ''' </summary>
    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        ' The three round fields are checked as text before any file is opened. Txtno is later
        ' passed through CDbl, which throws on empty text.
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
        ' The filter and start folder are set here for both layouts. The *.* entry lets any file
        ' be picked, but XLWorkbook can only open Open XML workbooks.
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        ' Ticked layout: the employee code is in column 0, the supervisor code in column 1, and
        ' the figures follow. Unticked layout: column 2 also carries a form code, and a blank
        ' employee code ends the import.
        If CheckBox2.Checked = True Then


            ' Clearing the grid and the Export table keeps the previous import or export out of
            ' view. Each Try swallows the error raised when there is no dropdown or no Export
            ' table yet.
            GroupBox7.Visible = True
            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch J As Exception

            End Try
            Try
                ' ds stays in use after Dispose, because the lookups below keep filling its
                ' tables. Only the Clear matters here.
                ds.Dispose()
                ds.Tables("Export").Clear()

            Catch m As Exception

            End Try

            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            ' Cancelling the file dialog or answering No to the confirmation leaves the database
            ' untouched.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim dt As New DataTable
            ' Only the first worksheet is read. The Using block closes the workbook before any
            ' database work starts.
            Using wb = New XLWorkbook(OpenFileDialog1.FileName)
                Dim ws = wb.Worksheet(1)
                Dim firstRow = True
                ' The first sheet row supplies the column names, so a repeated header text makes
                ' Columns.Add throw. The header width also limits how many cells each data row
                ' gives.
                For Each row As IXLRow In ws.Rows()
                    If firstRow Then
                        For Each cell As IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString())
                        Next
                        firstRow = False
                    Else
                        ' Cell values are copied by position as text, an empty cell as "". Cells
                        ' past the last header column are not read.
                        dt.Rows.Add()
                        Dim i As Integer = 0
                        For Each cell As IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(i) = cell.Value.ToString()
                            i = i + 1
                        Next

                    End If
                Next
            End Using


            Dim rowerror As New List(Of ListError)

            ' result keeps the sheet as read, and GridEX1 shows all of it before any row is saved.
            ' The grid therefore lists the whole file even when the loop stops early.
            result = New DataSet
            result.Tables.Add(dt)
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim cc As Integer = Nothing
            ' By1 and Dim1 are declared outside the loop, so they keep their values between rows.
            ' A row whose shared code matches the cached one reuses the PersonID picked for an
            ' earlier row.
            Dim By1 As Long
            Dim Dim1 As Long
            Dim mySetid As Double
            ' TextBox12 and TextBox13 cache the employee and supervisor codes last resolved
            ' through the picker. Clearing them makes the first shared code of each import ask
            ' again.
            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each drExcel As DataRow In result.Tables(0).Rows
                ' The employee must exist among active staff, meaning ResignStatus = 1 and
                ' chkDeletePerson = 1. Single quotes in the code are doubled so that they stay
                ' inside the SQL literal.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(0).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ' Person is emptied before each fill so that rows left from the previous Excel
                    ' row are not counted. The Try covers the first pass, when the table does not
                    ' exist yet.
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)
                    ' The second lookup drops the status filters. The count used for the duplicate
                    ' test therefore also includes resigned or deleted people who share the code.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(0).ToString().Replace("'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        ' Several people share this code. The picker opens only when the code
                        ' differs from the one last resolved in TextBox12. The codes are compared
                        ' as text.
                        If ds.Tables("Person").Rows.Count > 1 Then
                            If drExcel(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", vbQuestion, "แจ้งเตือน")

                                ' TextBox11 is emptied before the picker opens and read after it
                                ' closes as the chosen PersonID. If it is still empty, the whole
                                ' import stops, and rows already saved stay saved.
                                Dim fr As New FrmpersonMO
                                fr.StartPosition = FormStartPosition.CenterScreen
                                fr.Text = "เลือกผู้ถูกประเมิน"
                                fr.frm_Find = Me
                                fr.TextBox1.Text = drExcel(0)
                                TextBox11.Text = ""
                                fr.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If

                                ' Example: rows 1 and 2 both carry code A01, which two people
                                ' share. Row 1 opens the picker, the user picks 57, TextBox12
                                ' becomes A01 and By1 becomes 57. Row 2 skips the picker and keeps
                                ' By1 = 57. A unique code in between clears TextBox12, so a later
                                ' A01 row asks again.
                                TextBox12.Text = drExcel(0).ToString()


                                ' Val reads the leading number of the text, so the picker's id
                                ' arrives in By1 as a Long.
                                By1 = Val(TextBox11.Text)

                            Else

                            End If

                        Else
                            ' A single match is used directly, and the cached code is cleared so
                            ' the next shared code opens the picker.
                            dr = ds.Tables("Person").Rows(0)
                            By1 = ds.Tables("Person").Rows(0)("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If
                Else
                    ' An employee code with no active match aborts the import and clears both
                    ' cached codes.
                    MsgBox("พนักงานรหัส " & drExcel(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                ' The supervisor in column 1 goes through the same checks. The active lookup uses
                ' table Person5, so the unfiltered Person table can be reused for the duplicate
                ' count.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try

                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    ' This repeats the query above with the same filter, so Person5 is refilled
                    ' with the same active matches.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then
                        ' This is the unfiltered count for the supervisor code, so resigned or
                        ' deleted people sharing the code also make it count as shared.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                If drExcel(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", vbQuestion, "แจ้งเตือน")

                                    ' This is the same picker flow as for the employee. It caches
                                    ' in TextBox13 and fills Dim1.
                                    Dim fr As New FrmpersonMO
                                    fr.StartPosition = FormStartPosition.CenterScreen
                                    fr.Text = "เลือกผู้ประเมิน"
                                    fr.frm_Find = Me
                                    fr.TextBox1.Text = drExcel(1)
                                    TextBox11.Text = ""
                                    fr.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If

                                    TextBox13.Text = drExcel(1).ToString()


                                    Dim1 = Val(TextBox11.Text)

                                Else

                                End If

                            Else
                                ' A unique supervisor code is used directly, and its cached code
                                ' is cleared.
                                Dim1 = ds.Tables("Person").Rows(0)("PersonID")
                                TextBox13.Text = ""
                            End If

                        Else
                            Dim1 = ds.Tables("Person").Rows(0)("PersonID")
                        End If
                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & drExcel(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If

                ' The header call receives the employee, the round and the supervisor, with
                ' mySetid set to 0 first.
                mySetid = 0
                GetEVP_Header_SetEvolutionseftper(mySetid, By1, CDbl(Txtno.Text), CDbl(cmbYear.Value), CDbl(ccmMonth.Value), Dim1, 0)
                ' When column 1 had no active match, the whole supervisor block above was skipped
                ' and Dim1 kept the previous row's value. The header call has already run with
                ' that value, and this check then aborts the import.
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & drExcel(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try

                ' daAmount fills Amount from the shared sql field as it stands after the header
                ' call. Moving that call, or assigning sql between it and this line, changes which
                ' rows Amount receives.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try
                    ' chkcom becomes BEL only when TN_Icom has a BEL row. With no row, Rows(0)
                    ' throws and the catch swallows it, so chkcom keeps whatever value it held
                    ' before, including one from an earlier row or click.
                    sql = "SELECT icom FROM TN_Icom where   icom ='" & "BEL" & "' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception

                End Try

                ' TypeProcess 91 or company BEL uses the per-item layout, which writes columns 3
                ' to 16 (D to Q) into mev_code through un1. Any other setup uses the financial
                ' layout in columns 2 to 21.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    ' If Amount already has a row, only its first row is updated. Otherwise a new
                    ' row is built from the round keys, the company, both approvals at 0, mySetid
                    ' and the supervisor as mev_evl.
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = drExcel(3)
                        dr("headname") = drExcel(4)
                        dr("hes_point") = drExcel(5)
                        dr("hes_weigth") = drExcel(6)
                        dr("hev_Target") = drExcel(7)
                        dr("mev_sumpoint") = drExcel(8)
                        dr("Mev_remark") = drExcel(9)
                        dr("Tarmemo") = drExcel(10)
                        dr("Ckmemo") = drExcel(11)
                        dr("ex5") = drExcel(12)
                        dr("ve4") = drExcel(13)
                        dr("me3") = drExcel(14)
                        dr("be2") = drExcel(15)
                        dr("un1") = drExcel(16)

                        ' EndCurrentEdit commits any pending bound edit on Amount before Update
                        ' sends the changed row to the database.
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = By1
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = mySetid
                        dr("mev_evl") = Dim1

                        dr("mev_code") = drExcel(3)
                        dr("headname") = drExcel(4)
                        ' hes_point is trimmed only when a row is inserted. Updates store the cell
                        ' text exactly as read.
                        dr("hes_point") = Trim(drExcel(5))
                        dr("hes_weigth") = drExcel(6)
                        dr("hev_Target") = drExcel(7)
                        dr("mev_sumpoint") = drExcel(8)
                        dr("Mev_remark") = drExcel(9)
                        dr("Tarmemo") = drExcel(10)
                        dr("Ckmemo") = drExcel(11)
                        dr("ex5") = drExcel(12)
                        dr("ve4") = drExcel(13)
                        dr("me3") = drExcel(14)
                        dr("be2") = drExcel(15)
                        dr("un1") = drExcel(16)

                        ds.Tables("Amount").Rows.Add(dr)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                Else
                    ' This checks EVP_MainEvolution for an assessment already made for this round,
                    ' employee and supervisor. Year, month and the ids are put into the text
                    ' unquoted, and only mev_no is quoted and escaped.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Txtno.Text.Replace("'", "''") & "'   and    PersonID = " & By1 & "  and mev_evl = " & Dim1 & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception

                    End Try

                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)

                    ' All three conditions must hold to block a row. Company Misazo is never
                    ' blocked, and ticking CheckBox6 overrides the block for everyone else.
                    If chkcom <> "Misazo" Then
                        If CheckBox6.Checked = False Then
                            If ds_table.Tables("ckP").Rows.Count > 0 Then
                                Dim sc As String
                                sc = "มีการประเมินผลพนักงานรหัสนี้ " & drExcel(0) & " มีผู้ประเมินคือพนักงานรหัส " & drExcel(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0)("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                                MsgBox("" & sc & "")
                                ' Continue For skips only this row. Later rows are still imported,
                                ' and the final success message still appears.
                                Continue For
                            End If
                        End If
                    End If
                    ' Columns C to V (indexes 2 to 21) fill the twenty GB and BU fields in order.
                    ' The header row must therefore be at least 22 columns wide, or the DataRow
                    ' index lookup throws.
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("GBRevTargetM") = drExcel(2)
                        dr("GBRevTargetP") = drExcel(3)
                        dr("GBRevOutcomeM") = drExcel(4)
                        dr("GBRevOutcomeP") = drExcel(5)
                        dr("GBNincTargetM") = drExcel(6)
                        dr("GBNincTargetP") = drExcel(7)
                        dr("GBNincOutcomeM") = drExcel(8)
                        dr("GBNincOutcomeP") = drExcel(9)
                        dr("GBTargetTotal") = drExcel(10)
                        dr("GBOutccomeTotal") = drExcel(11)
                        dr("BURevTargetM") = drExcel(12)
                        dr("BURevTargetP") = drExcel(13)
                        dr("BURevOutcomeM") = drExcel(14)
                        dr("BURevOutcomeP") = drExcel(15)
                        dr("BUNincTargetM") = drExcel(16)
                        dr("BUNincTargetP") = drExcel(17)
                        dr("BUNincOutcomeM") = drExcel(18)
                        dr("BUNincOutcomeP") = drExcel(19)
                        dr("BUTargetTotal") = drExcel(20)
                        dr("BUOutccomeTotal") = drExcel(21)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else

                        ' The new financial row sets only PersonID and the round keys before the
                        ' twenty figures are copied.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = By1
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value

                        dr("GBRevTargetM") = drExcel(2)
                        dr("GBRevTargetP") = drExcel(3)
                        dr("GBRevOutcomeM") = drExcel(4)
                        dr("GBRevOutcomeP") = drExcel(5)
                        dr("GBNincTargetM") = drExcel(6)
                        dr("GBNincTargetP") = drExcel(7)
                        dr("GBNincOutcomeM") = drExcel(8)
                        dr("GBNincOutcomeP") = drExcel(9)
                        dr("GBTargetTotal") = drExcel(10)
                        dr("GBOutccomeTotal") = drExcel(11)
                        dr("BURevTargetM") = drExcel(12)
                        dr("BURevTargetP") = drExcel(13)
                        dr("BURevOutcomeM") = drExcel(14)
                        dr("BURevOutcomeP") = drExcel(15)
                        dr("BUNincTargetM") = drExcel(16)
                        dr("BUNincTargetP") = drExcel(17)
                        dr("BUNincOutcomeM") = drExcel(18)
                        dr("BUNincOutcomeP") = drExcel(19)
                        dr("BUTargetTotal") = drExcel(20)
                        dr("BUOutccomeTotal") = drExcel(21)

                        ds.Tables("Amount").Rows.Add(dr)
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If
            Next
            ' This message appears after the loop even if some rows were skipped by the assessment
            ' check.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        Else
            ' Unticked layout: the reading and lookups are the same as above. It adds a form code
            ' check on column 2 and stops at the first row whose employee cell is empty.
            GroupBox7.Visible = True
            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch J As Exception

            End Try
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()

            Catch m As Exception

            End Try

            OpenFileDialog1.InitialDirectory = "c:\"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim dt As New DataTable
            Using wb = New XLWorkbook(OpenFileDialog1.FileName)
                Dim ws = wb.Worksheet(1)
                Dim firstRow = True
                For Each row As IXLRow In ws.Rows()
                    If firstRow Then
                        For Each cell As IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString())
                        Next
                        firstRow = False
                    Else
                        dt.Rows.Add()
                        Dim i As Integer = 0
                        For Each cell As IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(i) = cell.Value.ToString()
                            i = i + 1
                        Next

                    End If
                Next
            End Using


            Dim rowerror As New List(Of ListError)

            result = New DataSet
            result.Tables.Add(dt)
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim cc As Integer = Nothing
            Dim By1 As Long
            Dim By3 As Long
            Dim mySetid As Double
            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each drExcel As DataRow In result.Tables(0).Rows
                ' Empty cells are stored as "", so the first row with a blank employee code counts
                ' as the end of the data. The success message shows, and no later row is read.
                If IsDBNull(drExcel(0)) = True OrElse drExcel(0) = "" Then
                    MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
                    Exit Sub
                End If
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(0).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then
                    dr = ds.Tables("Person").Rows(0)
                    ' As in the ticked layout, the unfiltered lookup counts every person sharing
                    ' the code, which decides whether the picker opens.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(0).ToString().Replace("'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            If drExcel(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", vbQuestion, "แจ้งเตือน")

                                Dim fr As New FrmpersonMO
                                fr.StartPosition = FormStartPosition.CenterScreen
                                fr.Text = "เลือกผู้ถูกประเมิน"
                                fr.frm_Find = Me
                                ' The picker result again comes back through TextBox11. An empty
                                ' result stops the import, and earlier rows stay saved.
                                fr.TextBox1.Text = drExcel(0)
                                TextBox11.Text = ""
                                fr.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If

                                TextBox12.Text = drExcel(0).ToString()


                                By1 = Val(TextBox11.Text)

                            Else

                            End If

                        Else
                            dr = ds.Tables("Person").Rows(0)
                            By1 = ds.Tables("Person").Rows(0)("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If

                    ' Column 2 must name a form in EVM_SetEvolution, and an unknown code aborts
                    ' the import. The set_id found stays in mySetid until it is reset to 0 before
                    ' the header call.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & drExcel(2).ToString().Replace("'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "setid", False)
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        mySetid = ds.Tables("setid").Rows(0)("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & drExcel(2) & " กรุณาตรวจสอบ!!!")
                        Exit Sub
                    End If
                Else
                    MsgBox("พนักงานรหัส " & drExcel(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                ' The supervisor check matches the ticked layout, with By3 in place of Dim1 and
                ' TextBox13 as its cache.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try

                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "Person5", False)
                    If ds.Tables("Person5").Rows.Count <> 0 Then
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                If drExcel(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", vbQuestion, "แจ้งเตือน")

                                    Dim fr As New FrmpersonMO
                                    fr.StartPosition = FormStartPosition.CenterScreen
                                    fr.Text = "เลือกผู้ประเมิน"
                                    fr.frm_Find = Me
                                    fr.TextBox1.Text = drExcel(1)
                                    TextBox11.Text = ""
                                    fr.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If

                                    TextBox13.Text = drExcel(1).ToString()


                                    By3 = Val(TextBox11.Text)

                                Else

                                End If

                            Else
                                By3 = ds.Tables("Person").Rows(0)("PersonID")
                                TextBox13.Text = ""
                            End If

                        Else
                            By3 = ds.Tables("Person").Rows(0)("PersonID")
                        End If
                    End If
                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & drExcel(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If

                mySetid = 0
                GetEVP_Header_SetEvolutionseftper(mySetid, By1, CDbl(Txtno.Text), CDbl(cmbYear.Value), CDbl(ccmMonth.Value), By3, 0)
                ' As above, a supervisor code with no active match is caught here, after the
                ' header call has run with the previous row's By3.
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & drExcel(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try

                ' Amount is again filled from the shared sql field as left after the header call.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try
                    sql = "SELECT icom FROM TN_Icom where   icom ='" & "BEL" & "' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try

                    da.GetDataset(ds, sql, "Casecus", False)
                    ' With no BEL row in TN_Icom, chkcom keeps its earlier value, exactly as in
                    ' the ticked layout.
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception

                End Try

                ' These are the same two layouts as above. In the financial layout of this branch,
                ' column 2 is read both as the form code and as GBRevTargetM.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = drExcel(3)
                        dr("headname") = drExcel(4)
                        dr("hes_point") = drExcel(5)
                        dr("hes_weigth") = drExcel(6)
                        dr("hev_Target") = drExcel(7)
                        dr("mev_sumpoint") = drExcel(8)
                        dr("Mev_remark") = drExcel(9)
                        dr("Tarmemo") = drExcel(10)
                        dr("Ckmemo") = drExcel(11)
                        dr("ex5") = drExcel(12)
                        dr("ve4") = drExcel(13)
                        dr("me3") = drExcel(14)
                        dr("be2") = drExcel(15)
                        dr("un1") = drExcel(16)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = By1
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = mySetid
                        dr("mev_evl") = By3

                        dr("mev_code") = drExcel(3)
                        dr("headname") = drExcel(4)
                        dr("hes_point") = Trim(drExcel(5))
                        dr("hes_weigth") = drExcel(6)
                        dr("hev_Target") = drExcel(7)
                        dr("mev_sumpoint") = drExcel(8)
                        dr("Mev_remark") = drExcel(9)
                        dr("Tarmemo") = drExcel(10)
                        dr("Ckmemo") = drExcel(11)
                        dr("ex5") = drExcel(12)
                        dr("ve4") = drExcel(13)
                        dr("me3") = drExcel(14)
                        dr("be2") = drExcel(15)
                        dr("un1") = drExcel(16)

                        ds.Tables("Amount").Rows.Add(dr)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                Else
                    ' This runs the same existing-assessment check, keyed on the employee By1 and
                    ' the supervisor By3.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Txtno.Text.Replace("'", "''") & "'   and    PersonID = " & By1 & "  and mev_evl = " & By3 & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception

                    End Try

                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)

                    ' Misazo or a ticked CheckBox6 lets an already-assessed row be written.
                    ' Otherwise the row is skipped with a message.
                    If chkcom <> "Misazo" Then
                        If CheckBox6.Checked = False Then
                            If ds_table.Tables("ckP").Rows.Count > 0 Then
                                Dim sc As String
                                sc = "มีการประเมินผลพนักงานรหัสนี้ " & drExcel(0) & " มีผู้ประเมินคือพนักงานรหัส " & drExcel(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0)("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                                MsgBox("" & sc & "")
                                ' The blocked row is skipped, and the loop goes on to the next
                                ' Excel row.
                                Continue For
                            End If
                        End If
                    End If
                    ' The financial fields again come from indexes 2 to 21, so this layout also
                    ' needs a header at least 22 columns wide.
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("GBRevTargetM") = drExcel(2)
                        dr("GBRevTargetP") = drExcel(3)
                        dr("GBRevOutcomeM") = drExcel(4)
                        dr("GBRevOutcomeP") = drExcel(5)
                        dr("GBNincTargetM") = drExcel(6)
                        dr("GBNincTargetP") = drExcel(7)
                        dr("GBNincOutcomeM") = drExcel(8)
                        dr("GBNincOutcomeP") = drExcel(9)
                        dr("GBTargetTotal") = drExcel(10)
                        dr("GBOutccomeTotal") = drExcel(11)
                        dr("BURevTargetM") = drExcel(12)
                        dr("BURevTargetP") = drExcel(13)
                        dr("BURevOutcomeM") = drExcel(14)
                        dr("BURevOutcomeP") = drExcel(15)
                        dr("BUNincTargetM") = drExcel(16)
                        dr("BUNincTargetP") = drExcel(17)
                        dr("BUNincOutcomeM") = drExcel(18)
                        dr("BUNincOutcomeP") = drExcel(19)
                        dr("BUTargetTotal") = drExcel(20)
                        dr("BUOutccomeTotal") = drExcel(21)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else

                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = By1
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        ' Unlike the ticked layout's financial insert, this one also stores the
                        ' supervisor, in Mev_EVL.
                        dr("Mev_EVL") = By3
                        dr("GBRevTargetM") = drExcel(2)
                        dr("GBRevTargetP") = drExcel(3)
                        dr("GBRevOutcomeM") = drExcel(4)
                        dr("GBRevOutcomeP") = drExcel(5)
                        dr("GBNincTargetM") = drExcel(6)
                        dr("GBNincTargetP") = drExcel(7)
                        dr("GBNincOutcomeM") = drExcel(8)
                        dr("GBNincOutcomeP") = drExcel(9)
                        dr("GBTargetTotal") = drExcel(10)
                        dr("GBOutccomeTotal") = drExcel(11)
                        dr("BURevTargetM") = drExcel(12)
                        dr("BURevTargetP") = drExcel(13)
                        dr("BURevOutcomeM") = drExcel(14)
                        dr("BURevOutcomeP") = drExcel(15)
                        dr("BUNincTargetM") = drExcel(16)
                        dr("BUNincTargetP") = drExcel(17)
                        dr("BUNincOutcomeM") = drExcel(18)
                        dr("BUNincOutcomeP") = drExcel(19)
                        dr("BUTargetTotal") = drExcel(20)
                        dr("BUOutccomeTotal") = drExcel(21)

                        ds.Tables("Amount").Rows.Add(dr)
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If
                End If
            Next
            ' This message is reached only when every row was read without a blank employee code
            ' stopping the loop.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If
    End Sub


    ''' <summary>
    ''' Financial KPI rows (EVP_MainEvolutionBySeftFarmper, what Button53 imports) of the chosen
    ''' round for the employee, supervisor and form codes in TextBox17, TextBox16 and TextBox15.
    ''' Returns False after telling which code is unknown.
    ''' </summary>
    Private Function FarmperKeys(ByRef PersonID As Double, ByRef EvlID As Double, ByRef SetID As Double) As Boolean
        ' This is the same round check as the import, done before any code is looked up.
        If ccmMonth.Text = "" Or cmbYear.Text = "" Or Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Return False
        End If
        ' Index 0 is the employee code in TextBox17 and index 1 the supervisor code in TextBox16.
        ' The message picked at i = 0 or 1 follows that order.
        Dim Codes() As TextBox = {TextBox17, TextBox16}
        Dim IDs(1) As Double
        For i As Integer = 0 To 1
            sql = "select PersonID from PNT_Person where PersonCode='" & Codes(i).Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Person", False)
            If ds.Tables("Person").Rows.Count = 0 Then
                Codes(i).Focus()
                MsgBox(If(i = 0, "ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!", "ไม่มีรหัสหัวหน้านี้ กรุณาตรวจสอบ!!!"))
                Return False
            End If
            ' Only active staff are accepted. If several people share a code, the first returned
            ' row is used, and no picker is offered as in the import.
            IDs(i) = ds.Tables("Person").Rows(0)("PersonID")
        Next
        sql = "select set_id  from EVM_SetEvolution where set_Code='" & TextBox15.Text.Replace("'", "''") & "' "
        Try
            ds.Tables("setid").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "setid", False)
        If ds.Tables("setid").Rows.Count = 0 Then
            TextBox15.Focus()
            MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
            Return False
        End If
        ' The three ids are written to the ByRef parameters only after every lookup succeeds. When
        ' the function returns False, the caller's variables are left untouched.
        PersonID = IDs(0) : EvlID = IDs(1) : SetID = ds.Tables("setid").Rows(0)("set_id")
        Return True
    End Function

    ''' <summary>Shows the imported Financial KPI rows of the three codes, as Button3 does for KPIs.</summary>
    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        ' These are declared Double to match the ByRef parameters of FarmperKeys, which fills
        ' them.
        Dim PersonID, EvlID, SetID As Double
        If Not FarmperKeys(PersonID, EvlID, SetID) Then Exit Sub
        ' The LEFT OUTER JOINs keep a KPI row even when its supervisor, employee or form no longer
        ' exists. In that case the Thai-titled columns for supervisor code, subordinate code and
        ' form name show NULL.
        sql = "SELECT PNT_Person_1.PersonCode as รหัสหัวหน้า , Pnt_person.PersonCode as รหัสลูกน้อง , EVM_SetEvolution.set_name as ชื่อแบบฟอร์ม, EVP_MainEvolutionBySeftFarmper.* " & _
              " FROM EVP_MainEvolutionBySeftFarmper LEFT OUTER JOIN PNT_Person AS PNT_Person_1 ON EVP_MainEvolutionBySeftFarmper.mev_evl = PNT_Person_1.PersonID " & _
              " LEFT OUTER JOIN PNT_Person ON EVP_MainEvolutionBySeftFarmper.PersonID = PNT_Person.PersonID " & _
              " LEFT OUTER JOIN EVM_SetEvolution ON EVP_MainEvolutionBySeftFarmper.set_id = EVM_SetEvolution.set_id " & _
              " where EVP_MainEvolutionBySeftFarmper.mon_id = " & ccmMonth.Value & " and EVP_MainEvolutionBySeftFarmper.yea_id = " & cmbYear.Value & _
              " and EVP_MainEvolutionBySeftFarmper.mev_no = '" & Txtno.Text.Replace("'", "''") & "' and EVP_MainEvolutionBySeftFarmper.personid = " & PersonID & _
              " and EVP_MainEvolutionBySeftFarmper.mev_evl = " & EvlID & " and EVP_MainEvolutionBySeftFarmper.set_id = " & SetID
        Try
            ds_table.Tables("Col4_5row").Clear()
        Catch ex As Exception
        End Try
        ' The result goes into ds_table rather than ds, so the tables used by the import are not
        ' disturbed. GridEX2 rebuilds its columns from whatever the query returns.
        da.GetDataset(ds_table, sql, "Col4_5row", False)
        GroupBox15.Visible = True
        GridEX2.DataSource = ds_table.Tables("Col4_5row")
        GridEX2.RetrieveStructure()
    End Sub

    ''' <summary>Deletes the imported Financial KPI rows of the three codes in the chosen round.</summary>
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        Dim PersonID, EvlID, SetID As Double
        If Not FarmperKeys(PersonID, EvlID, SetID) Then Exit Sub
        cExecute = New connExecute("")
        Try
            ' Values are added in the same order as the ? marks, starting with mev_evl. If the
            ' WHERE clause changes, the parameter order below must change with it.
            cExecute.sqlStr = " Delete from EVP_MainEvolutionBySeftFarmper Where mev_evl = ? and PersonID = ? and set_id = ? and yea_id = ? and mon_id = ? and mev_no = ? "
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", EvlID)
            cExecute.sqlParameter_Value("@p2", "NM", PersonID)
            cExecute.sqlParameter_Value("@p3", "NM", SetID)
            cExecute.sqlParameter_Value("@p4", "NM", cmbYear.Value)
            cExecute.sqlParameter_Value("@p5", "NM", ccmMonth.Value)
            cExecute.sqlParameter_Value("@p6", "NV", Txtno.Text)
            ' The success message follows ExecuteNonQuery whatever its row count, so it also
            ' appears when nothing matched. Any exception shows the failure message instead.
            cExecute.ExecuteNonQuery()
            MsgBox("บันทึกสำเร็จ")
        Catch ex As Exception
            MsgBox("บันทึกไม่สำเร็จ กรุณาตรวจสอบ")
        End Try
    End Sub

    ''' <summary>
    ''' Competency sheet of the chosen round, one column per topic (ExportExcelstdcompe). The
    ''' round's rows are loaded into "Export" first, which sizes the sheet.
    ''' </summary>
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        ' The export needs all three round fields, and the same message is shown as in the import.
        If ccmMonth.Text = "" Or cmbYear.Text = "" Or Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Exit Sub
        End If
        ' The LEFT OUTER JOIN repeats each mev_id once per detail row and keeps once any head with
        ' no detail. All rows are limited to the chosen month, year and mev_no.
        sql = "SELECT EVP_MainEvolution.mev_id FROM EVP_MainEvolution LEFT OUTER JOIN EVP_DetailEvolution ON EVP_MainEvolution.mev_id = EVP_DetailEvolution.mev_id " & _
              " where EVP_MainEvolution.mon_id = " & ccmMonth.Value & " and EVP_MainEvolution.yea_id = " & cmbYear.Value & _
              " and EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "'"
        Try
            ' Clearing first keeps an earlier round's ids out of the export. The Try lets the
            ' first run pass when Export does not exist yet.
            ds_table.Tables("Export").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds_table, sql, "Export", False)
        ExportExcelstdcompe()
    End Sub
End Class
