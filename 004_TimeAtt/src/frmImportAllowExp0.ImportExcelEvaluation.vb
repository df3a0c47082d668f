' Imports employee evaluation (KPI) rows from an Excel workbook into the database for a chosen
' month, year and evaluation number. Clicking Button47 either hands off to Vstkpicompany, or reads
' the first sheet of a chosen workbook through the ACE OLE DB provider into result, shows it in
' GridEX1, and then walks its rows. Each row's evaluatee and evaluator codes are resolved to
' PersonIDs, asking the user through FrmpersonMO when a code matches several people, and its set
' code is resolved to a set_id. The code then calls GetEVP_Header_SetEvolutionseft and inserts or
' updates a row in the Amount table through daAmount. The form fields ds, sql, dr and chkcom carry
' data between these steps, while TextBox11, TextBox12 and TextBox13 carry picker results and
' remembered codes from row to row. CheckBox2 chooses between two nearly identical passes that
' differ in which columns the non-BEL branch writes.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports ClosedXML.Excel
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Math


Partial Public Class frmImportAllowExp0
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the three selections, then runs one of three paths: Vstkpicompany when chkcom is
    ''' "vst", the CheckBox2 pass, or the default pass. A failed lookup ends the whole import with
    ''' Return. Rows already sent through daAmount.Update stay written, and the final saved message
    ''' is not shown.
    ''' </summary>
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        ' Month, year and number are all required because every Amount row and the
        ' EVP_MainEvolution check are keyed on them. The first empty selector gets focus so the
        ' user can fill it.
        If ccmMonth.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            ccmMonth.Focus()
            Return
        End If
        If cmbYear.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            cmbYear.Focus()
            Return
        End If
        If Txtno.Text = "" Then
            MsgBox("กรุณาเลือกข้อมูล!!!")
            Txtno.Focus()
            Return
        End If

        ' chkcom is a form field that the row loop below overwrites with the TN_Icom value, so its
        ' value here can come from an earlier click on this button.
        If chkcom = "vst" Then
            Call Vstkpicompany()
        ElseIf CheckBox2.Checked = True Then
            GroupBox7.Visible = True
            ' The grid structure and the Export table are reset before a new sheet is loaded. The
            ' empty catches cover the case where there is no dropdown or no Export table yet.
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
            ' Cancelling the file dialog ends the click with nothing read or imported.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            Else

            End If

            'ตัวแปรรับค่าจาก excel
            Dim filePathname As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            ''บริรรทัดในเอกสาร excel
            Dim FileReader As New System.IO.StreamReader(filePathname, System.Text.Encoding.Default)
            FileReader.Close()

            Dim dt As New DataTable
            Dim rowdata As String
            ' The user confirms before any database access, and choosing No ends the click without
            ' changes.
            Dim cr As DialogResult = MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If cr = Windows.Forms.DialogResult.No Then
                Return
            End If
            Name = OpenFileDialog1.FileName
            ' Keeps only the last four characters of the chosen path, so "C:\kpi\may.xlsx" leaves
            ' "xlsx" in Name.
            Name = Name.Substring(Name.Length - 4, 4)
            Dim cn As String = ""
            Dim _le As New List(Of ListError)
            result = New DataSet
            ' HDR=YES makes the sheet's first row the column headers, so each DataRow below is one
            ' data line. Fields are read by position: 0 is the evaluatee code, 1 the evaluator
            ' code, 2 the set code, and 3 to 16 the KPI values.
            cn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            cn = String.Format(cn, OpenFileDialog1.FileName)
            Dim conn As New System.Data.OleDb.OleDbConnection(cn)
            Dim dtTableName As String = ""
            Try
                conn.Open()
                ' Only the first table listed by the schema is read, so a workbook with several
                ' sheets imports just that one.
                dtTableName = conn.GetSchema("Tables").Rows(0)("TABLE_NAME")
                conn.Close()
            Catch ex As Exception
                conn.Close()
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
            ' The adapter opens and closes conn itself during Fill, which is why the connection
            ' can be closed after reading the schema.
            Dim dataAdapter = New OleDbDataAdapter("select * from [" + dtTableName + "]", conn)
            Dim dtt As New DataTable
            Try
                dataAdapter.Fill(dtt)
                result.Tables.Add(dtt)
            Catch ex As Exception
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return

            End Try
            ' The sheet is shown in GridEX1 before saving, so the user sees the rows being
            ' imported.
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim iRow As Integer = 0

            ' persid, persid5 and seid are declared outside the loop. A row that reuses a
            ' remembered duplicate code therefore keeps the IDs chosen for an earlier row.
            Dim persid As Long
            Dim persid5 As Long
            Dim seid As Double
            ' TextBox12 and TextBox13 remember the last evaluatee and evaluator codes resolved
            ' through the picker. Clearing them here makes the first duplicate code of each import
            ' open the picker again.
            TextBox12.Text = ""
            TextBox13.Text = ""
            For Each excelRow As DataRow In result.Tables(0).Rows

                ' The first lookup only checks that the evaluatee code belongs to at least one
                ' person with ResignStatus = 1 and chkDeletePerson = 1. Quotes in the code are
                ' doubled so the value stays one SQL string literal.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"

                ' Clearing the shared Person table first keeps rows from the previous lookup out
                ' of the count. The catch covers the first pass, when the table does not exist
                ' yet.
                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If Not ds.Tables("Person").Rows.Count = 0 Then
                    dr = ds.Tables("Person").Rows(0)

                    ' This second lookup drops the status filters and counts every person with the
                    ' code; that count decides whether the user must pick one.
                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(0).ToString(), "'", "''") & "'  "

                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If Not ds.Tables("Person").Rows.Count = 0 Then
                        ' Example: if code "A01" returns two PersonIDs, the picker opens unless
                        ' the previous picked evaluatee code was also "A01".
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' The codes are compared as text. When the code matches the one kept
                            ' in TextBox12, no prompt is shown and persid keeps its current value.
                            If excelRow(0).ToString() = TextBox12.Text Then


                            Else
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim dlg As New FrmpersonMO
                                dlg.StartPosition = FormStartPosition.CenterScreen
                                dlg.Text = "เลือกผู้ถูกประเมิน"
                                ' The picker gets this form through frm_Find, and its result is
                                ' read back from TextBox11 after it closes. TextBox11 is emptied
                                ' first, so an empty value afterwards means no choice was made,
                                ' and the import stops.
                                dlg.frm_Find = Me
                                dlg.TextBox1.Text = excelRow(0)
                                TextBox11.Text = ""
                                dlg.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Return
                                End If

                                ' The code is stored here, so later rows with the same code skip
                                ' the prompt.
                                TextBox12.Text = excelRow(0).ToString()
                                ' Val reads the leading number of TextBox11, so "125" gives
                                ' PersonID 125 and text without digits gives 0.
                                persid = Val(TextBox11.Text)
                            End If
                        Else
                            ' With exactly one match the ID is taken directly and the remembered
                            ' code is cleared, so a later duplicate code prompts again.
                            dr = ds.Tables("Person").Rows(0)
                            persid = ds.Tables("Person").Rows(0).Item("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If

                    ' If no set has this code, the import stops.
                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(excelRow(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If Not ds.Tables("setid").Rows.Count = 0 Then
                        ' When several sets share the code, the first returned set_id is used.
                        seid = ds.Tables("setid").Rows(0).Item("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & excelRow(2) & " กรุณาตรวจสอบ!!!")
                        Return
                    End If
                Else
                    ' An evaluatee code with no active person stops the import here. Both
                    ' remembered codes are cleared so the next import starts fresh.
                    MsgBox("พนักงานรหัส " & excelRow(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Return
                End If

                ' The evaluator code in column 1 goes through the same active-person check into
                ' its own Person5 table, so the evaluatee's result in Person is not overwritten by
                ' this query.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If Not ds.Tables("Person5").Rows.Count = 0 Then

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If Not ds.Tables("Person5").Rows.Count = 0 Then
                        ' The unfiltered query reuses the Person table and decides whether the
                        ' evaluator code is ambiguous.
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If Not ds.Tables("Person").Rows.Count = 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then

                                ' The same remembering rule as for the evaluatee applies, using
                                ' TextBox13. A repeat of the last picked evaluator code skips the
                                ' picker and keeps the current persid5.
                                If Not excelRow(1).ToString() = TextBox13.Text Then


                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim dlg As New FrmpersonMO
                                    dlg.StartPosition = FormStartPosition.CenterScreen
                                    dlg.Text = "เลือกผู้ประเมิน"
                                    dlg.frm_Find = Me
                                    dlg.TextBox1.Text = excelRow(1)
                                    TextBox11.Text = ""
                                    dlg.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Return
                                    End If

                                    ' Storing the evaluator code lets later rows with the same
                                    ' code reuse persid5 without prompting.
                                    TextBox13.Text = excelRow(1).ToString()

                                    persid5 = Val(TextBox11.Text)

                                Else
                                End If
                            Else
                                ' A single match gives the evaluator ID directly and clears the
                                ' remembered code.
                                persid5 = ds.Tables("Person").Rows(0).Item("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            persid5 = ds.Tables("Person").Rows(0).Item("PersonID")
                        End If
                    End If

                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & excelRow(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Return
                    End If

                End If

                ' The header call receives the resolved set, evaluatee, number, year, month,
                ' evaluator and the KPI code from column 3. The Amount query below uses sql as it
                ' stands after this call.
                Call GetEVP_Header_SetEvolutionseft(seid, persid, Txtno.Text, cmbYear.Value, ccmMonth.Value, persid5, excelRow(3))
                ' When the first evaluator lookup finds nobody, the block above is skipped. This
                ' check is then what stops the import for an unknown or inactive evaluator, after
                ' the header call has already run.
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & excelRow(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Return
                End If

                ' Amount is refilled for each row from daAmount. Its row count decides between
                ' updating the first loaded row and adding a new one.
                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try
                daAmount.GetDataset(ds, sql, "Amount", False)

                'ได้ข้อมูลจากข้างบน

                'check icom

                Try


                    ' chkcom becomes "BEL" only when TN_Icom holds that value. With no such row,
                    ' Rows(0) throws, the outer catch swallows it, and chkcom keeps its earlier
                    ' value, which then also reaches the next click.
                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "

                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")

                Catch ex As Exception

                End Try

                ' Process type 91 or a BEL company writes every KPI column from 3 to 16 and skips
                ' the existing-evaluation check of the other branch.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then


                    If Not ds.Tables("Amount").Rows.Count = 0 Then
                        ' Only the first Amount row is changed, and its key fields keep their
                        ' loaded values.
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)
                        dr("hes_point") = excelRow(5)
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("mev_sumpoint") = excelRow(8)
                        dr("Mev_remark") = excelRow(9)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        dr("ex5") = excelRow(12)
                        dr("ve4") = excelRow(13)
                        dr("me3") = excelRow(14)
                        dr("be2") = excelRow(15)
                        dr("un1") = excelRow(16)
                        ' EndCurrentEdit commits pending edits from any bound control before
                        ' Update sends the table's changes to the database for this row.
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        ' A new row takes its keys from the selectors and the resolved IDs, its
                        ' company from LoginTime, and starts with both approval flags at 0.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = persid
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = seid
                        dr("mev_evl") = persid5
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)

                        ' DBNull is passed through unchanged and any other value is trimmed, so "
                        ' 5 " is stored as "5".
                        dr("hes_point") = If(IsDBNull(excelRow(5)), excelRow(5), Trim(excelRow(5)))
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("mev_sumpoint") = excelRow(8)
                        dr("Mev_remark") = excelRow(9)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        dr("ex5") = excelRow(12)
                        dr("ve4") = excelRow(13)
                        dr("me3") = excelRow(14)
                        dr("be2") = excelRow(15)
                        dr("un1") = excelRow(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If

                Else


                    ' Looks for an evaluation already stored for the same year, month, number,
                    ' evaluatee, set and evaluator. The IDs are put into the query as numbers, and
                    ' the number text has its quotes doubled.
                    sqlStr = " SELECT  * From EVP_MainEvolution " & _
                         "  Where  yea_id = " & cmbYear.Value & _
                         "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'" & _
                         "   and    PersonID = " & persid & " and set_id =" & seid & " and mev_evl = " & persid5 & " "

                    Try
                        ' ckP lives in the separate ds_table, so clearing it leaves the Person,
                        ' setid and Amount tables in ds as they are.
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception

                    End Try

                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)

                    ' Unless chkcom is "Yong", an existing evaluation blocks this row. The user is
                    ' told to edit it on the Evaluation web page, and the loop goes on to the next
                    ' row instead of stopping.
                    If Not chkcom = "Yong" Then
                        If ds_table.Tables("ckP").Rows.Count > 0 Then

                            Dim ckp As String = "มีการประเมินผลพนักงานรหัสนี้ " & excelRow(0) & " มีผู้ประเมินคือพนักงานรหัส " & excelRow(1) & " รหัสประเมิน " & _
                                                ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                            MsgBox("" & ckp & "")
                            Continue For

                        End If
                    End If

                    ' In this pass the non-BEL update writes only columns 3 to 7, 10 and 11.
                    ' mev_sumpoint, Mev_remark and the rating columns keep their stored values.
                    If Not ds.Tables("Amount").Rows.Count = 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)
                        dr("hes_point") = excelRow(5)
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else

                        ' A new row here gets the same keys as in the BEL branch, but
                        ' mev_sumpoint, Mev_remark and columns 12 to 16 are left unset.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = persid
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0

                        dr("Set_id") = seid
                        dr("mev_evl") = persid5
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)
                        dr("hes_point") = excelRow(5)
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)

                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If
                End If

            Next
            ' Reached only when every row was either saved or skipped with Continue For.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        Else

            ' The default pass follows the same flow as the CheckBox2 pass. The only difference is
            ' in the non-BEL branch, where columns 8 and 9 are also written.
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
            OpenFileDialog1.Filter = ""
            OpenFileDialog1.DefaultExt = ""
            ' Cancelling the dialog ends the click here as well.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            Else

            End If

            'ตัวแปรรับค่าจาก excel
            Dim filePathname As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            ''บริรรทัดในเอกสาร excel
            Dim FileReader As New System.IO.StreamReader(filePathname, System.Text.Encoding.Default)
            FileReader.Close()

            Dim dt As New DataTable
            Dim rowdata As String
            ' The confirmation is checked inline, with the same effect as in the CheckBox2 pass.
            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            Name = OpenFileDialog1.FileName
            Name = Name.Substring(Name.Length - 4, 4)
            Dim cn As String = ""
            Dim _le As New List(Of ListError)
            result = New DataSet
            cn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            cn = String.Format(cn, OpenFileDialog1.FileName)
            Dim conn As New System.Data.OleDb.OleDbConnection(cn)
            Dim dtTableName As String = ""
            Try
                conn.Open()
                ' The first sheet in the schema list is the only one imported, and a failure to
                ' open the workbook ends the click after a message.
                dtTableName = conn.GetSchema("Tables").Rows(0)("TABLE_NAME")
                conn.Close()
            Catch ex As Exception
                conn.Close()
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return
            End Try
            Dim dataAdapter = New OleDbDataAdapter("select * from [" + dtTableName + "]", conn)
            Dim dtt As New DataTable
            Try
                dataAdapter.Fill(dtt)
                result.Tables.Add(dtt)
            Catch ex As Exception
                MsgBox("Error open excel : " + ex.Message, MsgBoxStyle.Exclamation)
                Return

            End Try
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()
            Dim iRow As Integer = 0

            Dim persid As Long
            Dim persid5 As Long
            Dim seid As Double
            TextBox12.Text = ""
            TextBox13.Text = ""
            ' Each sheet row is handled in order, with the same column positions as in the
            ' CheckBox2 pass.
            For Each excelRow As DataRow In result.Tables(0).Rows

                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(0).ToString(), "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"

                Try
                    ds.Tables("Person").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person", False)
                If Not ds.Tables("Person").Rows.Count = 0 Then
                    dr = ds.Tables("Person").Rows(0)

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(0).ToString(), "'", "''") & "'  "

                    Try
                        ds.Tables("Person").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person", False)
                    If Not ds.Tables("Person").Rows.Count = 0 Then
                        If ds.Tables("Person").Rows.Count > 1 Then
                            ' A duplicate evaluatee code that matches TextBox12 reuses persid from
                            ' the earlier row.
                            If excelRow(0).ToString() = TextBox12.Text Then


                            Else
                                MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                Dim dlg As New FrmpersonMO
                                dlg.StartPosition = FormStartPosition.CenterScreen
                                dlg.Text = "เลือกผู้ถูกประเมิน"
                                dlg.frm_Find = Me
                                ' The picker is seeded with the sheet's code so the user chooses
                                ' among the people who share it.
                                dlg.TextBox1.Text = excelRow(0)
                                TextBox11.Text = ""
                                dlg.ShowDialog()
                                If TextBox11.Text = "" Then
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                    Return
                                End If

                                TextBox12.Text = excelRow(0).ToString()
                                ' The chosen ID is taken from TextBox11 after the picker writes it
                                ' there.
                                persid = Val(TextBox11.Text)
                            End If
                        Else
                            dr = ds.Tables("Person").Rows(0)
                            persid = ds.Tables("Person").Rows(0).Item("PersonID")
                            TextBox12.Text = ""
                        End If
                    End If

                    sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(excelRow(2).ToString(), "'", "''") & "' "
                    Try
                        ds.Tables("setid").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "setid", False)
                    If Not ds.Tables("setid").Rows.Count = 0 Then
                        ' seid holds the first set_id found for the set code in column 2.
                        seid = ds.Tables("setid").Rows(0).Item("set_id")
                    Else
                        MsgBox("ไม่พบรหัสชุดประเมิน " & excelRow(2) & " กรุณาตรวจสอบ!!!")
                        Return
                    End If
                Else
                    MsgBox("พนักงานรหัส " & excelRow(0) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Return
                End If

                ' Evaluator resolution mirrors the CheckBox2 pass and fills Person5 and persid5.
                sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                Try
                    ds.Tables("Person5").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "Person5", False)
                If Not ds.Tables("Person5").Rows.Count = 0 Then

                    sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(1).ToString(), "'", "''") & "'   and ResignStatus  = 1 and chkDeletePerson=1 "

                    Try
                        ds.Tables("Person5").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Person5", False)
                    If Not ds.Tables("Person5").Rows.Count = 0 Then
                        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(excelRow(1).ToString(), "'", "''") & "'  "
                        Try
                            ds.Tables("Person").Clear()
                        Catch ex As Exception

                        End Try
                        da.GetDataset(ds, sql, "Person", False)
                        If Not ds.Tables("Person").Rows.Count = 0 Then
                            If ds.Tables("Person").Rows.Count > 1 Then
                                ' The same text comparison against TextBox13 decides whether the
                                ' evaluator picker is needed.
                                If excelRow(1).ToString() = TextBox13.Text Then

                                Else
                                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")
                                    Dim dlg As New FrmpersonMO
                                    dlg.StartPosition = FormStartPosition.CenterScreen
                                    dlg.Text = "เลือกผู้ประเมิน"
                                    dlg.frm_Find = Me
                                    dlg.TextBox1.Text = excelRow(1)
                                    TextBox11.Text = ""
                                    dlg.ShowDialog()
                                    If TextBox11.Text = "" Then
                                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                                        Return
                                    End If

                                    TextBox13.Text = excelRow(1).ToString()

                                    persid5 = Val(TextBox11.Text)
                                End If
                            Else
                                persid5 = ds.Tables("Person").Rows(0).Item("PersonID")
                                TextBox13.Text = ""
                            End If
                        Else
                            persid5 = ds.Tables("Person").Rows(0).Item("PersonID")
                        End If
                    End If

                    If ds.Tables("Person5").Rows.Count = 0 Then
                        MsgBox("พนักงานรหัส " & excelRow(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                        TextBox13.Text = ""
                        TextBox12.Text = ""
                        Return
                    End If

                End If

                ' As before, this runs before the Person5 check, so the header call also happens
                ' for a row whose evaluator is then rejected.
                Call GetEVP_Header_SetEvolutionseft(seid, persid, Txtno.Text, cmbYear.Value, ccmMonth.Value, persid5, excelRow(3))
                If ds.Tables("Person5").Rows.Count = 0 Then
                    MsgBox("พนักงานรหัส " & excelRow(1) & "ไม่มีในระบบ หรืออาจจะเป็นพนักงานลาออกกรุณาตรวจสอบ!!!")
                    TextBox13.Text = ""
                    TextBox12.Text = ""
                    Return
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception

                End Try
                ' The Amount table is reloaded with the query left in sql after the header call.
                daAmount.GetDataset(ds, sql, "Amount", False)

                'ได้ข้อมูลจากข้างบน

                'check icom

                Try


                    sql = "SELECT icom FROM TN_Icom where   icom ='BEL' "

                    Try
                        ds.Tables("Casecus").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "Casecus", False)
                    ' Reading Rows(0) throws when TN_Icom has no BEL row, leaving chkcom
                    ' unchanged.
                    chkcom = ds.Tables("Casecus").Rows(0).Item("Icom")

                Catch ex As Exception

                End Try


                ' The BEL or type 91 branch is the same as in the CheckBox2 pass, writing columns
                ' 3 to 16.
                If LoginTime.TypeProcess = 91 Or chkcom = "BEL" Then


                    If Not ds.Tables("Amount").Rows.Count = 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)
                        dr("hes_point") = excelRow(5)
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("mev_sumpoint") = excelRow(8)
                        dr("Mev_remark") = excelRow(9)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        dr("ex5") = excelRow(12)
                        dr("ve4") = excelRow(13)
                        dr("me3") = excelRow(14)
                        dr("be2") = excelRow(15)
                        dr("un1") = excelRow(16)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = persid
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0
                        dr("Set_id") = seid
                        dr("mev_evl") = persid5
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)

                        ' The null check keeps Trim from being applied to DBNull.
                        dr("hes_point") = If(IsDBNull(excelRow(5)), excelRow(5), Trim(excelRow(5)))
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("mev_sumpoint") = excelRow(8)
                        dr("Mev_remark") = excelRow(9)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        dr("ex5") = excelRow(12)
                        dr("ve4") = excelRow(13)
                        dr("me3") = excelRow(14)
                        dr("be2") = excelRow(15)
                        dr("un1") = excelRow(16)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    End If

                Else


                    ' The existing-evaluation query uses the same six keys as in the CheckBox2
                    ' pass.
                    sqlStr = " SELECT  * From EVP_MainEvolution " & _
                         "  Where  yea_id = " & cmbYear.Value & _
                         "  and  mon_id =" & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'" & _
                        "   and    PersonID = " & persid & " and set_id =" & seid & " and mev_evl = " & persid5 & " "

                    Try
                        ds_table.Tables("ckP").Clear()
                    Catch ex As Exception

                    End Try

                    da_table.GetDataset(ds_table, sqlStr, "ckP", False)

                    ' An existing evaluation skips only this row, unless chkcom is "Yong".
                    If Not chkcom = "Yong" Then
                        If ds_table.Tables("ckP").Rows.Count > 0 Then

                            Dim ckp As String = "มีการประเมินผลพนักงานรหัสนี้ " & excelRow(0) & " มีผู้ประเมินคือพนักงานรหัส " & excelRow(1) & " รหัสประเมิน " & _
                                                ds_table.Tables("ckP").Rows(0).Item("mev_code") & "" & "ระบบไม่อนุญาติให้เพิ่มหรือแก้ไข KPI" & "หากต้องการเพิ่มหรือแก้ไขให้เข้าไปที่หน้าประเมินในเวป Evaluation เท่านั้น!!! "
                            MsgBox("" & ckp & "")
                            Continue For

                        End If
                    End If
                    ' Unlike the CheckBox2 pass, this update also writes mev_sumpoint and
                    ' Mev_remark from columns 8 and 9. The rating columns 12 to 16 are still left
                    ' out.
                    If Not ds.Tables("Amount").Rows.Count = 0 Then
                        dr = ds.Tables("Amount").Rows(0)
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)
                        dr("hes_point") = excelRow(5)
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("mev_sumpoint") = excelRow(8)
                        dr("Mev_remark") = excelRow(9)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")
                    Else

                        ' New rows here get columns 3 to 11 but none of the rating columns.
                        dr = ds.Tables("Amount").NewRow
                        dr("PersonID") = persid
                        dr("mev_no") = Txtno.Text
                        dr("yea_id") = cmbYear.Value
                        dr("mon_id") = ccmMonth.Value
                        dr("ID_Company") = LoginTime.ID_Company
                        dr("mev_ceoapprove") = 0
                        dr("mev_managerapprove") = 0

                        dr("Set_id") = seid
                        dr("mev_evl") = persid5
                        dr("mev_code") = excelRow(3)
                        dr("headname") = excelRow(4)
                        dr("hes_point") = excelRow(5)
                        dr("hes_weigth") = excelRow(6)
                        dr("hev_Target") = excelRow(7)
                        dr("mev_sumpoint") = excelRow(8)
                        dr("Mev_remark") = excelRow(9)
                        dr("Tarmemo") = excelRow(10)
                        dr("Ckmemo") = excelRow(11)
                        ds.Tables("Amount").Rows.Add(dr)
                        Me.BindingContext(ds, "Amount").EndCurrentEdit()
                        daAmount.Update(ds, "Amount")

                    End If
                End If

            Next
            ' Shown after the last row when no lookup stopped the import.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If
    End Sub

End Class
