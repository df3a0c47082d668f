' Imports an Excel sheet of KPI evaluation lines into the evaluation tables for the month, year
' and evaluation number chosen on the form. The click handler copies the first worksheet into a
' text-only DataTable, with the first row as column names, and shows it in GridEX1. It then works
' through the rows in sheet order. For each row it resolves the evaluatee and evaluator codes to
' PersonIDs, asking through FrmpersonMO when a code matches several people, and resolves the set
' code to set_id. It then calls GetEVP_Header_SetEvolutionseft, loads Amount, and updates its
' first row or inserts a new one. Each row is saved by its own daAmount.Update, so a row that
' stops the import leaves the rows before it saved. The form-level ds, sql, dr and chkcom and
' TextBox11 to TextBox13 carry state between steps, and CheckBox2 picks between two near-identical
' copies that differ in the non-BEL path.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports TimeAtt.FormControl
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports ClosedXML
Imports ClosedXML.Excel
Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs the whole import for one click. ccmMonth, cmbYear and Txtno must all be filled first,
    ''' because their values become mon_id, yea_id and mev_no on every saved row and are part of the
    ''' existing-evaluation lookup.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus() : Exit Sub
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus() : Exit Sub
        End If

        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus() : Exit Sub
        End If
        ' Only the filter and start folder are set here; each CheckBox2 branch then sets
        ' FilterIndex 1 so the dialog opens on .xlsx files.
        OpenFileDialog1.Filter = "EXCEL File|*.xlsx|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        ' When chkcom already holds "vst", Vstkpicompany handles the import and none of the code
        ' below runs. chkcom can be overwritten inside the row loop with the value read from
        ' TN_Icom, so a later click may take a different path.
        If chkcom = "vst" Then
            Call Vstkpicompany()
            Exit Sub
        End If
        ' Checked, the non-BEL path writes the KPI columns without sum point and remark.
        ' Unchecked, the Else copy also writes them. The BEL / TypeProcess 91 path is the same in
        ' both copies.
        If CheckBox2.Checked = True Then
            GroupBox7.Visible = True
            ' Clears the grid so columns from an earlier file do not remain. DropDowns(0) throws
            ' when the grid has no drop-down, and the empty Catch ignores that.
            GridEX1.ClearStructure()
            Try
                GridEX1.DropDowns(0).ClearStructure()
            Catch ex As Exception
            End Try
            ' Tables("Export") returns Nothing when ds holds no such table, so Clear can throw;
            ' the empty Catch lets the import go on either way.
            Try
                ds.Dispose()
                ds.Tables("Export").Clear()
            Catch ex As Exception
            End Try

            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.DefaultExt = ""
            ' Cancelling the file dialog or answering No to the confirmation returns before
            ' anything is read or written.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim dt As New DataTable
            ' Only the first worksheet is read; the workbook is disposed at the end of the Using
            ' block, after its cells have been copied into dt.
            Dim wb As New XLWorkbook(Me.OpenFileDialog1.FileName)

            Using (wb)
                Dim Ws As IXLWorksheet = wb.Worksheet(1)

                Dim First As Boolean = True
                ' Header text must be unique, since DataColumnCollection.Add throws on a duplicate
                ' name. Data rows are matched to columns by position, not by header text.
                For Each row As IXLRow In Ws.Rows()
                    If First = True Then
                        For Each cell As IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString()) 'first row as column names
                        Next
                        First = False
                    Else
                        ' Rows.Add with no values appends an empty row, which the cell loop then
                        ' fills by the running index i.
                        dt.Rows.Add()
                        Dim i As Integer = 0
                        ' Reads cells 1 through the header count, so a data row never writes past
                        ' the last column. Every value is stored as text: a cell holding 85
                        ' becomes "85", and conversion to a typed value happens only when it is
                        ' copied into the Amount row.
                        For Each cell As IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(i) = cell.Value.ToString()
                            i += 1
                        Next

                    End If
                Next

            End Using
            Dim ListError As New List(Of ListError)
            result = New System.Data.DataSet
            ' The loop reads columns by index: 0 is the evaluatee code, 1 the evaluator code, 2
            ' the set code, and 3 to 16 are the values copied into Amount.
            result.Tables.Add(dt)

            ' RetrieveStructure builds the grid columns from dt, so the grid shows the sheet
            ' exactly as it was read.
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()

            ' These are declared once outside the loop. A row whose duplicate code was already
            ' picked does not assign them, so it keeps the PersonID chosen for the earlier row
            ' with that code.
            Dim IDPerson, IDPerson2 As Long
            Dim set_id As Double


            ' TextBox12 and TextBox13 remember the evaluatee and evaluator codes last resolved
            ' through the picker. Clearing them here makes the first duplicate code in each file
            ' prompt again.
            TextBox12.Text = ""
            TextBox13.Text = ""
            ' Each row is looked up, checked and saved before the next one. A lookup failure
            ' leaves with Exit Sub, so later rows are never read, while earlier rows are already
            ' in the database.
            For Each rowData As DataRow In result.Tables(0).Rows

                ' This lookup counts only rows with ResignStatus = 1 and chkDeletePerson = 1. An
                ' employee code with no such row stops the import.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(0)), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                ' Clear is wrapped because the named table may not exist yet in ds on the first
                ' pass. The same guard protects every reused table name below.
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then

                    dr = ds.Tables("Person").Rows(0)
                    ' The second query drops the ResignStatus and chkDeletePerson filters, so the
                    ' duplicate count covers every person with this code, not only those that
                    ' passed the first query.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(0)), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' TextBox12 holds the last employee code resolved by hand. The codes
                            ' are compared as text. When the same code repeats on a later row, the
                            ' picker is skipped and IDPerson keeps the earlier choice.
                            If rowData(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                ' The picker receives this form through frm_Find and the code
                                ' through TextBox1. TextBox11 is emptied before ShowDialog, so if
                                ' it is still empty when the dialog closes, no choice was made and
                                ' the import stops.
                                Dim fp As New FrmpersonMO
                                fp.StartPosition = FormStartPosition.CenterScreen
                                fp.Text = "เลือกผู้ถูกประเมิน"
                                fp.frm_Find = Me
                                fp.TextBox1.Text = rowData(0)
                                TextBox11.Text = ""
                                fp.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If

                                TextBox12.Text = rowData(0).ToString()
                                ' Val reads the leading number of TextBox11; for example "1024"
                                ' gives 1024, which is stored in the Long IDPerson.
                                IDPerson = Val(TextBox11.Text)
                            End If
                        Else
                            ' With a single match its PersonID is used directly and the memo is
                            ' cleared. For evaluatee codes A (two matches), B (one), A, the picker
                            ' therefore appears twice for A.
                            dr = ds.Tables("Person").Rows(0)
                            IDPerson = ds.Tables("Person").Rows(0).Item("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If

                    '=========โหลดรหัสคู่ประเมิน=========
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(Convert.ToString(rowData(2)), "'", "''") & "' "
                    ' set_Code from column 2 selects the evaluation set. The resulting set_id goes
                    ' into the new Amount row and into the existing-evaluation lookup.
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)

                    ' If the set code is not found, the import stops.
                    If ds.Tables("setid").Rows.Count <> 0 Then
                        set_id = ds.Tables("setid").Rows(0).Item("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & rowData(2) & " กรุณาตรวจสอบ!!!")
                        Exit Sub
                    End If
                Else
                    ' Reached when the filtered evaluatee lookup found nobody. Both remembered
                    ' codes are cleared before stopping, but rows earlier in the file stay saved.
                    MsgBox("พนักงานรหัส " & rowData(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                '===================ดึงผู้ประเมิน=================
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(1)), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                ' The evaluator is looked up with the same filters into Person5, and the query is
                ' then repeated unchanged. Person5's row count is what later decides whether the
                ' evaluator exists.
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person5", False)

                If ds.Tables("Person5").Rows.Count <> 0 Then

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(1)), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)

                    If ds.Tables("Person5").Rows.Count <> 0 Then

                        ' As for the evaluatee, the unfiltered query into Person counts everyone
                        ' with the evaluator code so that duplicates can be resolved by hand.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(1)), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                ' TextBox13 follows the same memo rule for evaluators. With codes
                                ' E7 (two matches), E7, E9 (one match), E7, the first row prompts
                                ' and the second reuses the pick. The third clears the memo, so
                                ' the fourth prompts again.
                                If rowData(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim fp As New FrmpersonMO
                                    fp.StartPosition = FormStartPosition.CenterScreen
                                    fp.Text = "เลือกผู้ประเมิน"
                                    fp.frm_Find = Me
                                    fp.TextBox1.Text = rowData(1)
                                    TextBox11.Text = ""
                                    fp.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If

                                    TextBox13.Text = rowData(1).ToString()
                                    IDPerson2 = Val(TextBox11.Text)
                                End If
                            Else
                                IDPerson2 = ds.Tables("Person").Rows(0).Item("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            IDPerson2 = ds.Tables("Person").Rows(0).Item("PersonID")
                        End If
                    End If

                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & rowData(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If

                '===============เช็คข้อมูลการประเมิน=========================
                GetEVP_Header_SetEvolutionseft(set_id, IDPerson, Txtno.Text, cmbYear.Value, ccmMonth.Value, IDPerson2, rowData(3))


                ' When the first evaluator query returns nothing, the block above is skipped
                ' entirely. This check is therefore what stops the import for an unknown or
                ' filtered-out evaluator, and it runs after GetEVP_Header_SetEvolutionseft has
                ' been called for the row.
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & rowData(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                ' Amount is reloaded for every row. Its first row, if any, is the record this
                ' sheet row updates; otherwise a new record is inserted.
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try
                ' Passes sql as it stands after GetEVP_Header_SetEvolutionseft returns. Within
                ' this handler, the last assignment to sql before this point is the unfiltered
                ' evaluator query.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try
                    ' Looks for a TN_Icom row with icom BEL. When there is none, Rows(0) throws,
                    ' the outer Catch swallows it, and chkcom keeps whatever value it had.
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    ' Item("Icom") finds the icom column because DataTable column names are
                    ' matched without regard to case.
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception

                End Try
                ' A TypeProcess of 91 or a BEL company takes the full path, which copies sheet
                ' columns 3 to 16. Any other setup takes the restricted path in the Else below.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then

                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        '=============แก้ไขข้อมูล========================
                        dr = ds.Tables("Amount").Rows(0)
                        ' Only the first loaded Amount row is edited, and its key fields
                        ' (PersonID, set_id, mev_evl) keep their stored values. Each text value is
                        ' converted to the column's type when it is assigned.
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)
                        dr("hes_point") = rowData(5)
                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        dr("mev_sumpoint") = rowData(8)
                        dr("Mev_remark") = rowData(9)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)
                        dr("ex5") = rowData(12)
                        dr("ve4") = rowData(13)
                        dr("me3") = rowData(14)
                        dr("be2") = rowData(15)
                        dr("un1") = rowData(16)

                        ' EndCurrentEdit commits any pending edit held by the form's binding to
                        ' Amount before the adapter writes. Update then sends this row's change,
                        ' so each sheet row is saved on its own.
                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' A new record takes mev_no, yea_id and mon_id from the form, the company
                        ' from the login, and the IDs resolved above. Both approval flags start at
                        ' 0.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = IDPerson
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company

                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = IDPerson2
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)
                        ' Only the full-path inserts trim hes_point; every other copy passes the
                        ' cell text exactly as read.
                        dr("hes_point") = Trim(rowData(5))

                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        dr("mev_sumpoint") = rowData(8)
                        dr("Mev_remark") = rowData(9)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)
                        dr("ex5") = rowData(12)
                        dr("ve4") = rowData(13)
                        dr("me3") = rowData(14)
                        dr("be2") = rowData(15)
                        dr("un1") = rowData(16)

                        ds.Tables("Amount").Rows.Add(dr)

                        BindingContext(ds, "Amount").EndCurrentEdit()

                        daAmount.Update(ds, "Amount")
                    End If

                Else
                    ' Looks for an evaluation already recorded for this year, month, number,
                    ' evaluatee, set and evaluator. The numeric IDs are concatenated unquoted,
                    ' while mev_no is quoted with its apostrophes doubled.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'   and    PersonID = " & IDPerson & " and set_id =" & set_id & " and mev_evl = " & IDPerson2 & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception

                    End Try


                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)
                    ' An existing evaluation blocks the row unless chkcom is "Yong" or TextBox7
                    ' holds "UN". A blocked row is reported and skipped with Continue For, so
                    ' unlike a lookup failure it does not stop the rest of the file.
                    If chkcom <> "Yong" Then
                        If TextBox7.Text <> "UN" Then
                            If ds_table.Tables("ckP").Rows.Count > 0 Then
                                Dim messge As String
                                messge = "มีการประเมินผลพนักงานรหัสนี้ " & rowData(0) & " มีผู้ประเมินคือพนักงานรหัส " & rowData(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                                MsgBox("" & messge & "")
                                Continue For
                            End If
                        End If
                    End If

                    ' In this branch the restricted path writes only code, head name, point,
                    ' weight, target and the two memos. Sheet columns at index 8, 9 and 12 to 16
                    ' are ignored.
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        '=============แก้ไขข้อมูล========================
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)
                        dr("hes_point") = rowData(5)
                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' Uses the same key fields and zero approval flags as the full-path
                        ' insert, but does not trim hes_point.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = IDPerson
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = IDPerson2
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)

                        dr("hes_point") = rowData(5)
                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)

                        ds.Tables("Amount").Rows.Add(dr)

                        BindingContext(ds, "Amount").EndCurrentEdit()

                        daAmount.Update(ds, "Amount")
                    End If

                End If
            Next
            ' Shown once the loop ends, including when some rows were skipped as already
            ' evaluated.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

        Else
            ' Preparation, sheet reading and lookups match the checked branch. The difference lies
            ' in the restricted path further down, which here also writes sum point and remark.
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
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim dt As New DataTable
            Dim wb As New XLWorkbook(Me.OpenFileDialog1.FileName)

            Using (wb)
                Dim Ws As IXLWorksheet = wb.Worksheet(1)

                Dim First As Boolean = True
                For Each row As IXLRow In Ws.Rows()
                    If First = True Then
                        For Each cell As IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString()) 'first row as column names
                        Next
                        First = False
                    Else
                        dt.Rows.Add()
                        Dim i As Integer = 0
                        For Each cell As IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1)(i) = cell.Value.ToString()
                            i += 1
                        Next

                    End If
                Next

            End Using
            Dim ListError As New List(Of ListError)
            result = New System.Data.DataSet
            result.Tables.Add(dt)

            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()

            Dim IDPerson, IDPerson2 As Long
            Dim set_id As Double


            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each rowData As DataRow In result.Tables(0).Rows

                ' Same filtered evaluatee lookup as in the checked branch; an empty or unknown
                ' code stops the import.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(0)), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If ds.Tables("Person").Rows.Count <> 0 Then

                    dr = ds.Tables("Person").Rows(0)
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(0)), "'", "''") & "'  "
                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If ds.Tables("Person").Rows.Count <> 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' A repeat of the evaluatee code held in TextBox12 reuses IDPerson
                            ' from the earlier pick without asking again.
                            If rowData(0).ToString() <> TextBox12.Text Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim fp As New FrmpersonMO
                                fp.StartPosition = FormStartPosition.CenterScreen
                                fp.Text = "เลือกผู้ถูกประเมิน"
                                fp.frm_Find = Me
                                fp.TextBox1.Text = rowData(0)
                                TextBox11.Text = ""
                                fp.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Exit Sub
                                End If

                                TextBox12.Text = rowData(0).ToString()
                                IDPerson = Val(TextBox11.Text)
                            End If
                        Else
                            dr = ds.Tables("Person").Rows(0)
                            IDPerson = ds.Tables("Person").Rows(0).Item("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If

                    '=========โหลดรหัสคู่ประเมิน=========
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(Convert.ToString(rowData(2)), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)

                    If ds.Tables("setid").Rows.Count <> 0 Then
                        set_id = ds.Tables("setid").Rows(0).Item("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & rowData(2) & " กรุณาตรวจสอบ!!!")
                        Exit Sub
                    End If
                Else
                    MsgBox("พนักงานรหัส " & rowData(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    ' Earlier rows of this file have already been written by their own Update
                    ' calls when this stop is reached.
                    Exit Sub
                End If

                '===================ดึงผู้ประเมิน=================
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(1)), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person5", False)

                If ds.Tables("Person5").Rows.Count <> 0 Then

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(1)), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "
                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)

                    If ds.Tables("Person5").Rows.Count <> 0 Then

                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(rowData(1)), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If ds.Tables("Person").Rows.Count <> 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                If rowData(1).ToString() <> TextBox13.Text Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim fp As New FrmpersonMO
                                    fp.StartPosition = FormStartPosition.CenterScreen
                                    fp.Text = "เลือกผู้ประเมิน"
                                    fp.frm_Find = Me
                                    fp.TextBox1.Text = rowData(1)
                                    TextBox11.Text = ""
                                    fp.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Exit Sub
                                    End If

                                    TextBox13.Text = rowData(1).ToString()
                                    IDPerson2 = Val(TextBox11.Text)
                                End If
                            Else
                                IDPerson2 = ds.Tables("Person").Rows(0).Item("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            IDPerson2 = ds.Tables("Person").Rows(0).Item("PersonID")
                        End If
                    End If

                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & rowData(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Exit Sub
                    End If
                End If

                '===============เช็คข้อมูลการประเมิน=========================
                GetEVP_Header_SetEvolutionseft(set_id, IDPerson, Txtno.Text, cmbYear.Value, ccmMonth.Value, IDPerson2, rowData(3))


                ' As in the checked branch, this is where an evaluator that failed the first
                ' filtered lookup stops the import.
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & rowData(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Exit Sub
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try
                ' Amount is filled from the current sql and decides between update and insert,
                ' exactly as in the checked branch.
                daAmount.GetDataset(ds, sql, "Amount", False)
                Try
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "
                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")
                Catch ex As Exception

                End Try
                ' The full path below is identical to the one in the checked branch.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then

                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        '=============แก้ไขข้อมูล========================
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)
                        dr("hes_point") = rowData(5)
                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        dr("mev_sumpoint") = rowData(8)
                        dr("Mev_remark") = rowData(9)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)
                        dr("ex5") = rowData(12)
                        dr("ve4") = rowData(13)
                        dr("me3") = rowData(14)
                        dr("be2") = rowData(15)
                        dr("un1") = rowData(16)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = IDPerson
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company

                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = IDPerson2
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)
                        dr("hes_point") = Trim(rowData(5))

                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        dr("mev_sumpoint") = rowData(8)
                        dr("Mev_remark") = rowData(9)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)
                        dr("ex5") = rowData(12)
                        dr("ve4") = rowData(13)
                        dr("me3") = rowData(14)
                        dr("be2") = rowData(15)
                        dr("un1") = rowData(16)

                        ds.Tables("Amount").Rows.Add(dr)

                        BindingContext(ds, "Amount").EndCurrentEdit()

                        daAmount.Update(ds, "Amount")
                    End If

                Else
                    ' Same existing-evaluation lookup and skip rule as in the checked branch.
                    sqlStr = " SELECT  * From EVP_MainEvolution   Where  yea_id = " & cmbYear.Value & "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'   and    PersonID = " & IDPerson & " and set_id =" & set_id & " and mev_evl = " & IDPerson2 & " "
                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception

                    End Try


                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)
                    If chkcom <> "Yong" Then
                        If TextBox7.Text <> "UN" Then
                            If ds_table.Tables("ckP").Rows.Count > 0 Then
                                Dim messge As String
                                messge = "มีการประเมินผลพนักงานรหัสนี้ " & rowData(0) & " มีผู้ประเมินคือพนักงานรหัส " & rowData(1) & " รหัสประเมิน " & ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                                MsgBox("" & messge & "")
                                Continue For
                            End If
                        End If
                    End If

                    ' Unlike the checked branch, this update also copies sum point and remark.
                    If ds.Tables("Amount").Rows.Count <> 0 Then
                        '=============แก้ไขข้อมูล========================
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)
                        dr("hes_point") = rowData(5)
                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        ' If mev_sumpoint cannot take the cell text, for instance an empty cell
                        ' when the column is numeric, the assignment throws and 0 is stored
                        ' instead, so the row is still saved.
                        Try
                            dr("mev_sumpoint") = rowData(8)
                        Catch ex As Exception
                            dr("mev_sumpoint") = 0
                        End Try

                        dr("Mev_remark") = rowData(9)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)

                        BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = IDPerson
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = set_id
                        dr("mev_evl") = IDPerson2
                        dr("mev_code") = rowData(3)
                        dr("headname") = rowData(4)

                        dr("hes_point") = rowData(5)
                        dr("hes_weigth") = rowData(6)
                        dr("hev_Target") = rowData(7)
                        ' The insert uses the same fallback to 0 for sum point.
                        Try
                            dr("mev_sumpoint") = rowData(8)
                        Catch ex As Exception
                            dr("mev_sumpoint") = 0
                        End Try
                        dr("Mev_remark") = rowData(9)
                        dr("Tarmemo") = rowData(10)
                        dr("Ckmemo") = rowData(11)

                        ds.Tables("Amount").Rows.Add(dr)

                        BindingContext(ds, "Amount").EndCurrentEdit()

                        daAmount.Update(ds, "Amount")
                    End If

                End If
            Next

            ' Reached only when every row was saved or skipped; any earlier stop leaves the
            ' handler without this message.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If

    End Sub
End Class
