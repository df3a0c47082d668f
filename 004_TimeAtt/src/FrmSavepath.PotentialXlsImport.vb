' Imports a filled-in evaluation spreadsheet for the month, year and number chosen on the form,
' and saves one evaluation row for each sheet row. Button9_Click reads the first sheet through the
' ACE OLE DB provider into result and previews it in GridEX1. For each row it then turns the
' evaluated person's code, the set code and the evaluator's code into IDs, calls
' GetEVP_Header_SetEvolutionseftpo, and writes the row through daAmount, either updating the first
' Amount row found or adding a new one. Button14_Click hides the preview panel that the import
' opens.
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    ' แบบประเมินฉบับเริบ
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' These are declared outside the loop, so they keep their values from row to row. When a
        ' repeated duplicate code skips the picker, PersonID or PersonID_eva still holds the
        ' choice made for an earlier row.
        Dim set_id As Double
        Dim PersonID As Long
        Dim PersonID_eva As Long

        ' All three selections must be filled before any file is read, because the same month,
        ' year and Txtno value are stamped on every new row.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Exit Sub

        ElseIf cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Exit Sub

        ElseIf Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Exit Sub
        End If

        GroupBox7.Visible = True
        ' The structure is cleared so columns from a previous import do not remain. The Try
        ' catches the error thrown when GridEX1 has no dropdown at index 0.
        GridEX1.ClearStructure()
        Try
            CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).ClearStructure()
        Catch ex As Exception

        End Try


        Try
            ' Errors are ignored here. For example, if ds has no Export table, ds.Tables returns
            ' Nothing and Clear throws.
            ds.Dispose()
            ds.Tables("Export").Clear()

        Catch ex As Exception

        End Try
        With OpenFileDialog1
            .InitialDirectory = "c:\"
            .Filter = ""
            .DefaultExt = ""
            If .ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If

        End With
        ' Closing the reader also closes fs, so the stream only opens the file once before the
        ' provider reads it.
        Dim fs As New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        Dim str As New System.IO.StreamReader(fs, System.Text.Encoding.Default)
        str.Close()
        Dim dtTmp As New DataTable
        If (MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", _
                             MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If
        ' Me.Name takes the last four characters of the path. For example, C:\data\eva.xlsx gives
        ' "xlsx" and C:\data\eva.xls gives ".xls".
        Me.Name = OpenFileDialog1.FileName
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
 
        Dim Provider As String = ""
        Dim kk As New List(Of ListError)
        result = New DataSet()
        ' HDR=YES makes the first sheet row the header, so drExcel(0) is the first data column.
        ' Columns are read by position: 0 is the evaluated person's code, 1 the evaluator's code,
        ' 2 the set code, and 3 onward are the values written out.
        Provider = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        Provider = String.Format(Provider, OpenFileDialog1.FileName)
        Dim cn As New OleDb.OleDbConnection(Provider)
        Dim SheetName As String = ""

        Try
            cn.Open()
            ' Only the first entry the provider lists in its Tables schema is imported. Any other
            ' sheets are ignored.
            SheetName = cn.GetSchema("Tables").Rows(0)("TABLE_NAME")
            cn.Close()
        Catch exError As Exception
            cn.Close()
            MsgBox("Error open excel : " & exError.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        Dim oAdpt As Object
        oAdpt = New OleDb.OleDbDataAdapter("select * from [" & SheetName & "]", cn)
        Dim dt As New DataTable
        Try
            oAdpt.Fill(dt)
            result.Tables.Add(dt)
        Catch exError As Exception
            MsgBox("Error open excel : " & exError.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try


        ' The raw sheet is shown in the grid before any row is saved.
        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()

        Dim i As Integer
        ' Both markers are cleared so the first duplicate code in this import always opens the
        ' picker.
        TextBox12.Text = ""
        TextBox13.Text = ""
        For Each drExcel As DataRow In result.Tables(0).Rows
            ' Quotes are doubled before the code is placed in the SQL text. For example, O'Neil
            ' becomes O''Neil.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(0).ToString().Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
            Try
                ' The table is cleared so each row's lookup starts empty. The Try covers the first
                ' pass, when the table does not yet exist in ds.
                ds.Tables("Person").Clear()
            Catch ex As Exception

            End Try

            da.GetDataset(ds, sql, "Person", False)
            ' Rows whose employee code matches nobody get no header and are skipped.
            If ds.Tables("Person").Rows.Count <> 0 Then
                If ds.Tables("Person").Rows.Count > 1 Then
                    ' TextBox12 holds the last code settled through the picker. A row with the
                    ' same code skips the prompt and keeps PersonID as it stands. It is cleared
                    ' before each import and by a row whose code has one match.
                    If drExcel(0).ToString() <> TextBox12.Text Then
                        ' TextBox11 is cleared before FrmpersonMO is shown with frm_Find set to
                        ' this form. Whatever TextBox11 holds after the dialog closes is taken as
                        ' the chosen PersonID.
                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")

                        Dim frmp As New FrmpersonMO
                        frmp.StartPosition = FormStartPosition.CenterScreen
                        frmp.Text = "เลือกผู้ถูกประเมิน"
                        frmp.frm_Find = Me
                        frmp.TextBox1.Text = drExcel(0)
                        TextBox11.Text = ""
                        frmp.ShowDialog()
                        If TextBox11.Text = "" Then
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                            ' Leaving here ends the whole import. Rows already passed to Update
                            ' stay saved, and the final message is not shown.
                            Exit Sub
                        End If
                        TextBox12.Text = drExcel(0).ToString()
                        ' Val reads the leading number. For example, "152" gives 152.
                        PersonID = Val(TextBox11.Text)
                    Else

                    End If
                Else
                    dr = ds.Tables("Person").Rows(0)
                    PersonID = ds.Tables("Person").Rows(0)("PersonID")
                    TextBox12.Text = ""

                End If


                ' The set code in column 2 must match an EVM_SetEvolution row. If it does not, the
                ' row is skipped before the evaluator is looked up or anything is written.
                sql = "select set_id  from EVM_SetEvolution where set_Code='" & drExcel(2).ToString().Replace("'", "''") & "' "
                Try
                    ds.Tables("setid").Clear()
                Catch ex As Exception

                End Try

                da.GetDataset(ds, sql, "setid", False)

                If ds.Tables("setid").Rows.Count <> 0 Then
                    ' Takes the first match only. Rows with no match are skipped.
                    set_id = ds.Tables("setid").Rows(0)("set_id")
                Else
                    Continue For
                End If

                ' The evaluator from column 1 is resolved the same way. A code that matches nobody
                ' skips the row at the Continue For below.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & drExcel(1).ToString().Replace("'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try

                da.GetDataset(ds, sql, "Person5", False)
                If ds.Tables("Person5").Rows.Count > 1 Then
                    ' TextBox13 follows the same rule for evaluators that TextBox12 follows for
                    ' evaluated persons.
                    If drExcel(1).ToString() <> TextBox13.Text Then
                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")

                        Dim frmp As New FrmpersonMO
                        frmp.StartPosition = FormStartPosition.CenterScreen
                        frmp.Text = "เลือกผู้ประเมิน"
                        frmp.frm_Find = Me
                        frmp.TextBox1.Text = drExcel(1)
                        TextBox11.Text = ""
                        frmp.ShowDialog()
                        If TextBox11.Text = "" Then
                            MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                            Exit Sub
                        End If
                        TextBox13.Text = drExcel(1).ToString()
                        PersonID_eva = Val(TextBox11.Text)
                    Else

                    End If

                ElseIf ds.Tables("Person5").Rows.Count <> 0 Then

                    PersonID_eva = ds.Tables("Person5").Rows(0)("PersonID")
                    TextBox13.Text = ""

                Else
                    Continue For
                End If

                ' This is reached only when the evaluated person, set and evaluator have all been
                ' resolved. The code from column 3 is passed along as well.
                GetEVP_Header_SetEvolutionseftpo(set_id, PersonID, Txtno.Text, cmbYear.Value, ccmMonth.Value, PersonID_eva, drExcel(3))
            Else
                Continue For
            End If

            Try
                ds.Tables("Amount").Clear()
            Catch ex As Exception

            End Try
            ' Amount is refilled for every row. Whether any rows come back decides between
            ' updating the first row and adding a new one.
            daAmount.GetDataset(ds, sql, "Amount", False)
            ' When TypeProcess is 91, columns 12 to 16 are also written to ex5 through un1. Any
            ' other value stops at column 11.
            If LoginTime.TypeProcess = 91 Then
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("mev_code") = drExcel(3)
                    dr("headname") = drExcel(4)
                    dr("hes_point") = drExcel(5)
                    dr("hes_weigth") = drExcel(6)
                    ' When chkcom is "SG", the target is always 3 and column 7 is ignored.
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = drExcel(7)
                    End If
                    dr("mev_sumpoint") = drExcel(8)
                    dr("Mev_remark") = drExcel(9)
                    dr("Tarmemo") = drExcel(10)
                    dr("Ckmemo") = drExcel(11)
                    dr("ex5") = drExcel(12)
                    dr("ve4") = drExcel(13)
                    dr("me3") = drExcel(14)
                    dr("be2") = drExcel(15)
                    dr("un1") = drExcel(16)
                    ' EndCurrentEdit commits any pending edit through the form's binding before
                    ' Update sends the change. Each sheet row is saved on its own.
                    BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                Else
                    ' A new row carries the person, number, year, month, company, set and
                    ' evaluator. Both approval flags start at 0.
                    dr = ds.Tables("Amount").NewRow
                    dr("PersonID") = PersonID
                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("ID_Company") = LoginTime.ID_Company
                    dr("mev_ceoapprove") = 0
                    dr("mev_managerapprove") = 0

                    dr("Set_id") = set_id
                    dr("mev_evl") = PersonID_eva 'PersonID หัวหน้า

                    dr("mev_code") = drExcel(3)
                    dr("headname") = drExcel(4)
                    ' Only this branch trims the point. For example, " 4 " is stored as "4". An
                    ' empty cell stays DBNull, because Trim would need the value converted to
                    ' String first.
                    dr("hes_point") = If(IsDBNull(drExcel(5)), drExcel(5), Trim(drExcel(5)))
                    dr("hes_weigth") = drExcel(6)
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = drExcel(7)
                    End If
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

                ' This path updates the existing row with columns 3 to 11 only.
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("mev_code") = drExcel(3)
                    dr("headname") = drExcel(4)
                    dr("hes_point") = drExcel(5)
                    dr("hes_weigth") = drExcel(6)
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = drExcel(7)
                    End If
                    dr("mev_sumpoint") = drExcel(8)
                    dr("Mev_remark") = drExcel(9)
                    dr("Tarmemo") = drExcel(10)
                    dr("Ckmemo") = drExcel(11)
                    BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                Else
                    ' This insert path matches the TypeProcess 91 insert, except that hes_point is
                    ' stored untrimmed and the five extra columns are not written.
                    dr = ds.Tables("Amount").NewRow
                    dr("PersonID") = PersonID
                    dr("mev_no") = Txtno.Text
                    dr("yea_id") = cmbYear.Value
                    dr("mon_id") = ccmMonth.Value
                    dr("ID_Company") = LoginTime.ID_Company
                    dr("mev_ceoapprove") = 0
                    dr("mev_managerapprove") = 0

                    dr("Set_id") = set_id
                    dr("mev_evl") = PersonID_eva 'PersonID หัวหน้า
                    dr("mev_code") = drExcel(3)
                    dr("headname") = drExcel(4)
                    dr("hes_point") = drExcel(5)
                    dr("hes_weigth") = drExcel(6)
                    If chkcom = "SG" Then
                        dr("hev_Target") = 3
                    Else
                        dr("hev_Target") = drExcel(7)
                    End If
                    dr("mev_sumpoint") = drExcel(8)
                    dr("Mev_remark") = drExcel(9)
                    dr("Tarmemo") = drExcel(10)
                    dr("Ckmemo") = drExcel(11)
                    ds.Tables("Amount").Rows.Add(dr)
                    BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If

            End If

        Next

        ' This message appears only when every row has been processed without an early exit.
        MessageBox.Show("บันทึกเรียบร้อย", _
            "ผลการทำงาน")


    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Hides the preview panel that the import makes visible.
        GroupBox7.Visible = False
    End Sub

End Class
