' Imports the rows of an Excel workbook's first sheet as evaluation records for the month, year
' and number chosen on the form. The click handler checks those three inputs and lets the user
' pick the file. It reads the sheet through the ACE OLE DB provider into result and shows it in
' GridEX1. For each sheet row it finds the evaluated person, the set and the evaluator from the
' codes in columns 0, 2 and 1, calls the header routine, then updates or adds one Amount row and
' saves it at once. The shared ds, da, daAmount and sql fields carry each lookup, and TextBox11,
' TextBox12 and TextBox13 pass and remember the choices made for duplicate codes.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The month, year and evaluation number are all required before any file is chosen; each
        ' empty one shows the same warning and moves focus to its control.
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
        GroupBox7.Visible = True
        ' Errors while clearing the drop-down structure are ignored, so a grid with no drop-down
        ' does not stop the import.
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
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Opening the file here throws if it cannot be read. Closing the StreamReader also closes
        ' FS, so no handle stays open when OLE DB opens the workbook.
        Dim FS As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
        Dim SR As New StreamReader(FS, System.Text.Encoding.Default)
        SR.Close()
        Dim stLines As String
        Dim dt As New DataTable
        ' Answering No exits before anything is read or written.
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Me.Name = OpenFileDialog1.FileName
        ' The form's Name takes the last four characters of the path, e.g. "data.xlsx" gives
        ' "xlsx" and "a.xls" gives ".xls".
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim ConStr As String = ""
        Dim i As Integer
        Dim person As Long
        Dim person5 As Long
        Dim setid As Double
        Dim mev_evl As Long
        Dim ts As List(Of ListError) = New List(Of ListError)
        Dim excelConn As OleDbConnection
        Dim oCmd As Object
        Dim test As String
        result = New DataSet()
        ' HDR=YES makes the first sheet row the header, so data starts on the second row. The loop
        ' below reads columns by position, not by header text.
        ConStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        ConStr = String.Format(ConStr, OpenFileDialog1.FileName)
        excelConn = New OleDbConnection(ConStr)
        Dim sheetname As String = ""
        Try
            excelConn.Open()
            Dim dtExcelSchema As DataTable
            dtExcelSchema = excelConn.GetSchema("Tables")
            ' Only the first table the provider lists is imported; any other sheets in the
            ' workbook are ignored.
            sheetname = dtExcelSchema.Rows(0)("TABLE_NAME")
            excelConn.Close()
        Catch ex As Exception
            excelConn.Close()
            MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The adapter opens and closes the closed connection itself during Fill. A failure there
        ' shows the message and ends the import before any row is saved.
        oCmd = New OleDbDataAdapter("select * from [" & sheetname & "]", excelConn)
        Dim dataSheet As DataTable = New DataTable()
        Try
            oCmd.Fill(dataSheet)
            result.Tables.Add(dataSheet)
        Catch ex As Exception
            MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()
        ' These two boxes remember the last duplicate code the user resolved, for evaluated and
        ' evaluator persons. Clearing them means a new import always asks again.
        TextBox12.Text = ""
        TextBox13.Text = ""
        For Each row As DataRow In result.Tables(0).Rows()
            ' Column 0 holds the evaluated person's code. Quotes are doubled so the code stays one
            ' SQL literal, e.g. O'Neil becomes O''Neil. Only rows with ResignStatus = 1 and
            ' chkDeletePerson = 1 count.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row.Item(0) & "", "'", "''") & "' " & _
            " and ResignStatus  = 1 and chkDeletePerson=1"
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Person", False)
            If ds.Tables("Person").Rows.Count <> 0 Then
                ' More than one match means the code is ambiguous, and the user must pick the
                ' person.
                If ds.Tables("Person").Rows.Count > 1 Then
                    ' AndAlso binds tighter than OrElse, so the dialog opens when the numeric
                    ' values differ, or when the code is not numeric and its text differs. "A1"
                    ' after "A2" gives Val 0 for both, so the text test triggers the prompt. A
                    ' repeat of the last resolved code skips the empty Else and reuses the
                    ' previous person.
                    If Val(row.Item(0)) <> Val(TextBox12.Text) OrElse Not IsNumeric(row.Item(0)) AndAlso (row.Item(0) & "") <> TextBox12.Text Then
                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", vbQuestion, "แจ้งเตือน")
                        Dim frm As FrmpersonMO = New FrmpersonMO()
                        frm.StartPosition = FormStartPosition.CenterScreen
                        frm.Text = "เลือกผู้ถูกประเมิน"
                        frm.frm_Find = Me
                        frm.TextBox1.Text = row.Item(0)
                        TextBox11.Text = ""
                        frm.ShowDialog()
                        ' TextBox11 is cleared before the dialog and read after it closes. If it
                        ' is still empty, the whole import stops, and rows already saved stay
                        ' saved.
                        If TextBox11.Text = "" Then
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                            Exit Sub
                        End If
                        TextBox12.Text = row.Item(0) & ""
                        person = Val(TextBox11.Text)
                    Else

                    End If
                Else
                    ' A single match is taken directly. TextBox12 is cleared so a later duplicate
                    ' code prompts again.
                    dr = ds.Tables("Person").Rows(0)
                    person = ds.Tables("Person").Rows(0).Item("PersonID")
                    TextBox12.Text = ""
                End If
                ' Column 2 holds the set code, and the first matching set_id is used.
                sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(row.Item(2) & "", "'", "''") & "' "
                Try
                    ds.Tables("setid").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "setid", False)
                ' When no set matches, the row is skipped.
                If ds.Tables("setid").Rows.Count <> 0 Then
                    setid = ds.Tables("setid").Rows(0).Item("set_id")
                Else
                    Continue For
                End If

                ' Column 1 holds the evaluator's code. It goes through the same lookup and
                ' duplicate handling, with TextBox13 as its memory.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(row.Item(1) & "", "'", "''") & "' " & _
               "  and ResignStatus  = 1 and chkDeletePerson=1 "
                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds, sql, "Person5", False)
                ' When no evaluator matches, the row is skipped.
                If ds.Tables("Person5").Rows.Count <> 0 Then
                    If ds.Tables("Person5").Rows.Count > 1 Then
                        If Val(row.Item(1)) <> Val(TextBox13.Text) OrElse Not IsNumeric(row.Item(1)) AndAlso (row.Item(1) & "") <> TextBox13.Text Then
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", vbQuestion, "แจ้งเตือน")
                            Dim frm As FrmpersonMO = New FrmpersonMO()
                            frm.StartPosition = FormStartPosition.CenterScreen
                            frm.Text = "เลือกผู้ประเมิน"
                            frm.frm_Find = Me
                            frm.TextBox1.Text = row.Item(1)
                            TextBox11.Text = ""
                            frm.ShowDialog()
                            If TextBox11.Text = "" Then
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                Exit Sub
                            End If
                            TextBox13.Text = row.Item(1) & ""
                            person5 = Val(TextBox11.Text)
                        Else

                        End If
                    Else
                        person5 = ds.Tables("Person5").Rows(0).Item("PersonID")
                        TextBox13.Text = ""
                    End If
                Else
                    Continue For
                End If
                ' This header routine is called once per row, only after the person, set and
                ' evaluator are all found, and before the Amount table is loaded.
                GetEVP_Header_SetEvolutionseftper(setid, person, Txtno.Text, cmbYear.Value, ccmMonth.Value, person5, row.Item(3))
            Else
                ' A row whose evaluated person is not found is skipped with no Amount write.
                Continue For
            End If
            Try
                ds.Tables("Amount").Clear()
            Catch ex As Exception
            End Try
            ' Amount is filled through daAmount using sql as it stands after the header call. An
            ' existing row is updated in place; otherwise a new row is built from the resolved
            ' IDs.
            daAmount.GetDataset(ds, sql, "Amount", False)
            ' When TypeProcess is 91, columns 12 to 16 are also written. The other branch stops at
            ' column 11.
            If M_Declared.LoginTime.TypeProcess = 91 Then
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("mev_code") = row.Item(3)
                    dr("headname") = row.Item(4)
                    dr("hes_point") = row.Item(5)
                    dr("hes_weigth") = row.Item(6)
                    ' When chkcom is "SG", the target is fixed at 3 whatever column 7 holds.
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = row.Item(7)
                    End If
                    dr("mev_sumpoint") = row.Item(8)
                    dr("Mev_remark") = row.Item(9)
                    dr("Tarmemo") = row.Item(10)
                    dr("Ckmemo") = row.Item(11)
                    dr("ex5") = row.Item(12)
                    dr("ve4") = row.Item(13)
                    dr("me3") = row.Item(14)
                    dr("be2") = row.Item(15)
                    dr("un1") = row.Item(16)
                    ' EndCurrentEdit commits any pending bound edit so Update sends this row to
                    ' the database now, one save per sheet row.
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else
                    ' New rows get their keys from the form inputs, the login company and the
                    ' resolved IDs. Both approval flags start at 0.
                    dr = ds.Tables("Amount").NewRow
                    dr("PersonID") = person
                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("ID_Company") = M_Declared.LoginTime.ID_Company
                    dr("mev_ceoapprove") = 0
                    dr("mev_managerapprove") = 0
                    dr("Set_id") = setid
                    dr("mev_evl") = person5
                    dr("mev_code") = row.Item(3)
                    dr("headname") = row.Item(4)
                    ' hes_point is trimmed unless the cell is DBNull, which is stored as is.
                    dr("hes_point") = If(IsDBNull(row.Item(5)), row.Item(5), Trim(row.Item(5)))
                    dr("hes_weigth") = row.Item(6)
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = row.Item(7)
                    End If
                    dr("mev_sumpoint") = row.Item(8)
                    dr("Mev_remark") = row.Item(9)
                    dr("Tarmemo") = row.Item(10)
                    dr("Ckmemo") = row.Item(11)
                    dr("ex5") = row.Item(12)
                    dr("ve4") = row.Item(13)
                    dr("me3") = row.Item(14)
                    dr("be2") = row.Item(15)
                    dr("un1") = row.Item(16)
                    ds.Tables("Amount").Rows.Add(dr)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            Else
                ' Outside TypeProcess 91, columns 12 to 16 are never written.
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("mev_code") = row.Item(3)
                    dr("headname") = row.Item(4)
                    dr("hes_point") = row.Item(5)
                    dr("hes_weigth") = row.Item(6)
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = row.Item(7)
                    End If
                    dr("mev_sumpoint") = row.Item(8)
                    dr("Mev_remark") = row.Item(9)
                    dr("Tarmemo") = row.Item(10)
                    dr("Ckmemo") = row.Item(11)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else
                    dr = ds.Tables("Amount").NewRow
                    dr("PersonID") = person
                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("ID_Company") = M_Declared.LoginTime.ID_Company
                    dr("mev_ceoapprove") = 0
                    dr("mev_managerapprove") = 0
                    dr("Set_id") = setid
                    dr("mev_evl") = person5
                    dr("mev_code") = row.Item(3)
                    dr("headname") = row.Item(4)
                    dr("hes_point") = row.Item(5)
                    dr("hes_weigth") = row.Item(6)
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = row.Item(7)
                    End If
                    dr("mev_sumpoint") = row.Item(8)
                    dr("Mev_remark") = row.Item(9)
                    dr("Tarmemo") = row.Item(10)
                    dr("Ckmemo") = row.Item(11)
                    ds.Tables("Amount").Rows.Add(dr)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            End If

        Next
        ' This message is shown only when the loop finishes. Leaving early through a duplicate
        ' prompt skips it, though earlier rows are already saved.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
    End Sub

End Class
