' Imports Excel worksheets into the evaluation tables and deletes a single saved evaluation,
' through three button handlers on the form. Button11 reads header codes and names and saves them
' as header rows. Button12 reads rows that link a form code to a header code, along with number,
' weight, point, target, detail and reason, and saves them as header-per-form rows. Both import
' handlers read the workbook's first schema table through OLE DB and show it in GridEX1. Each then
' walks its rows, looking up keys with da into the shared ds, calling a helper, and saving through
' daAmount. Button13 resolves two person codes and a form code to ids, then runs one DELETE
' through connExecute.
Imports System.IO
Imports System.Data.OleDb
Imports Janus.Windows.GridEX

Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button13 looks up the code in TextBox4 in EVM_SetEvolution, and its set_id becomes a
    ''' condition of the delete.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Button13 matches this code against PNT_Person, and the resulting PersonID is used as mev_evl
    ''' in the delete.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Button13 matches this code against PNT_Person, and the resulting PersonID is used as
    ''' PersonID in the delete.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        GroupBox7.Visible = True
        GridEX1.ClearStructure()

        Dim path As String
        Dim con As OleDbConnection
        Dim cmd As Object
        Dim odd_tab1 As DataTable

        ' Errors are swallowed, so the grid can be reset even when it has no dropdowns.
        Try
            CType(GridEX1.DropDowns(0), GridEX).ClearStructure()
        Catch ex As Exception

        End Try
        ' Clearing "Export" throws when ds has no such table, and that error is ignored on
        ' purpose.
        Try
            ds.Dispose()
            ds.Tables("Export").Clear()

        Catch ex As Exception

        End Try

        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = ""
        OpenFileDialog1.DefaultExt = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            ' Opening a read stream raises an exception before any prompt if the chosen file can't
            ' be read. Closing the reader also closes fs, which releases the file for the OLE DB
            ' connection below.
            Dim fs As FileStream
            fs = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim file As StreamReader
            file = New StreamReader(fs, System.Text.Encoding.Default)
            file.Close()
            odd_tab1 = New DataTable

            Dim drExcel As DataRow

            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ' Name here is the form's own Name property. It ends up as the last four characters of
            ' the path, so "C:\in\list.xlsx" gives "xlsx".
            Name = OpenFileDialog1.FileName
            Name = Name.Substring(Name.Length - 4, 4)

            path = ""

            Dim Errors As New List(Of ListError)

            result = New DataSet
            ' HDR=YES makes the first worksheet row the column names, so every later row is data
            ' and columns are read by position.
            path = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            path = String.Format(path, OpenFileDialog1.FileName)
            con = New OleDbConnection(path)

            Dim tabels As DataTable
            Dim sheettab As String = ""
            Try
                con.Open()
                'try read first sheet
                tabels = con.GetSchema("Tables")
                ' Takes the first entry the schema returns, such as "Sheet1$". If the workbook
                ' exposes no tables, Rows(0) throws, the catch reports it and the import stops.
                sheettab = tabels.Rows(0)("TABLE_NAME")

                con.Close()
            Catch ex As Exception
                con.Close()
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            ' The connection is closed at this point, so Fill opens it and closes it again itself.
            ' Because cmd is typed Object, Fill is bound at run time.
            cmd = New OleDbDataAdapter("select * from [" & sheettab & "]", con)
            odd_tab1 = New DataTable
            Try
                cmd.Fill(odd_tab1)
                result.Tables.Add(odd_tab1)
            Catch ex As Exception
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            ' Shows the imported sheet in the grid so the user can see what was loaded.
            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()

            Dim row As Integer = 0

            ' Each row is saved before the next one is read. An Exit Sub partway through leaves
            ' the earlier rows already saved and skips the later ones.
            For Each drExcel In result.Tables(0).Rows
                ' Column 0 is the header code. Single quotes are doubled to keep the SQL literal
                ' intact, so O'Neil becomes O''Neil.
                sql = "select * from EVM_EvolutionHeader  where hev_code='" & drExcel(0).ToString().Replace("'", "''") & "'   "

                Try
                    ' The table is emptied so that Rows(0) below reflects only this row's query.
                    ' The Try covers the first pass, when the table doesn't exist yet.
                    ds.Tables("EVM_EvolutionHeader").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "EVM_EvolutionHeader", False)


                ' An unknown code skips this block and goes straight to the save below.
                If ds.Tables("EVM_EvolutionHeader").Rows.Count <> 0 Then
                    dr = ds.Tables("EVM_EvolutionHeader").Rows(0)
                    Dim Epeh_id As Long = CLng(ds.Tables("EVM_EvolutionHeader").Rows(0)("hev_id"))

                    sql = "select hev_id  from EVP_Header_SetEvolution  where hev_id= " & Epeh_id & " "
                    Try
                        ds.Tables("EVP_Header_SetEvolution").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "EVP_Header_SetEvolution", False)


                    ' A header already used in a form asks for confirmation. Answering No stops
                    ' the whole import at this row, and both answers otherwise lead to the same
                    ' helper call.
                    If ds.Tables("EVP_Header_SetEvolution").Rows.Count <> 0 Then
                        If MessageBox.Show("หัวข้อ " & drExcel(0) & " มีการกำหนดใช้ในแบบฟอร์มแล้ว หากต้องการอัพเดตให้เลือก YES !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                        GetEVM_EvolutionHeader(Epeh_id)
                    Else
                        GetEVM_EvolutionHeader(Epeh_id)
                    End If

                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception


                End Try
                ' The query reuses the shared sql field, so it holds whatever sql contains after
                ' the lookups above and after any helper called.
                daAmount.GetDataset(ds, sql, "Amount", False)
                ' Updates the first returned row in place, or adds a new row when none came back.
                ' In both cases column 0 becomes hev_code and column 1 becomes hev_name.
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("hev_code") = drExcel(0)
                    dr("hev_name") = drExcel(1)

                    ' Commits any pending bound edit on "Amount" before Update writes the changes
                    ' to the database.
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                Else
                    dr = ds.Tables("Amount").NewRow
                    dr("hev_code") = drExcel(0)
                    dr("hev_name") = drExcel(1)

                    ds.Tables("Amount").Rows.Add(dr)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            Next
            ' This message is only reached when every row was processed without an Exit Sub.
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        GroupBox7.Visible = True
        GridEX1.ClearStructure()

        Dim path As String
        Dim con As OleDbConnection
        Dim cmd As Object
        Dim odd_tab1 As DataTable
        Dim Eset_ID As Long
        Dim Heaev As Long

        Try
            CType(GridEX1.DropDowns(0), GridEX).ClearStructure()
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

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Dim fs As FileStream
            fs = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim file As StreamReader
            file = New StreamReader(fs, System.Text.Encoding.Default)
            file.Close()
            odd_tab1 = New DataTable

            Dim drExcel As DataRow

            If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Name = OpenFileDialog1.FileName
            Name = Name.Substring(Name.Length - 4, 4)

            path = ""

            Dim Errors As New List(Of ListError)

            result = New DataSet
            path = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
            path = String.Format(path, OpenFileDialog1.FileName)
            con = New OleDbConnection(path)

            Dim tabels As DataTable
            Dim sheettab As String = ""
            Try
                con.Open()
                'try read first sheet
                tabels = con.GetSchema("Tables")
                sheettab = tabels.Rows(0)("TABLE_NAME")

                con.Close()
            Catch ex As Exception
                con.Close()
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            cmd = New OleDbDataAdapter("select * from [" & sheettab & "]", con)
            odd_tab1 = New DataTable
            Try
                cmd.Fill(odd_tab1)
                result.Tables.Add(odd_tab1)
            Catch ex As Exception
                MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            GridEX1.DataSource = result.Tables(0)
            GridEX1.RetrieveStructure()

            Dim row As Integer = 0
            ' Column 0 is the form code and column 1 is the header code. Columns 2 to 7 go to
            ' hes_no, hes_weigth, hes_point, hev_target, hev_Detrail and hev_reason.
            For Each drExcel In result.Tables(0).Rows
                'select setID 
                sql = "select * from EVM_SetEvolution  where set_code='" & drExcel(0).ToString().Replace("'", "''") & "'   "

                Try
                    ds.Tables("EVM_SetEvolution").Clear()
                Catch ex As Exception

                End Try
                da.GetDataset(ds, sql, "EVM_SetEvolution", False)

                ' Resolves in order: form code to set_id, header code to hev_id, the pair to a
                ' link row, then that link's hes_id to detail rows. A missing form or header shows
                ' a message and stops the import.
                If ds.Tables("EVM_SetEvolution").Rows.Count <> 0 Then
                    dr = ds.Tables("EVM_SetEvolution").Rows(0)
                    Eset_ID = CLng(ds.Tables("EVM_SetEvolution").Rows(0)("set_id"))
                    'select HevID
                    sql = "select * from EVM_EvolutionHeader  where hev_code= '" & drExcel(1).ToString().Replace("'", "''") & "' "
                    Try
                        ds.Tables("EVM_EvolutionHeader").Clear()
                    Catch ex As Exception

                    End Try
                    da.GetDataset(ds, sql, "EVM_EvolutionHeader", False)


                    If ds.Tables("EVM_EvolutionHeader").Rows.Count <> 0 Then


                        'select SetEvolution
                        Heaev = CLng(ds.Tables("EVM_EvolutionHeader").Rows(0)("hev_id"))

                        ' The hev_id inserted here is read from the same row as Heaev, so the
                        ' query matches the pair (Heaev, Eset_ID).
                        sql = "select * from EVP_Header_SetEvolution where " _
                              & "hev_id = " & ds.Tables("EVM_EvolutionHeader").Rows(0)("hev_id") _
                              & " and set_id = " & Eset_ID _
                              & ""
                        Try
                            ds.Tables("EVP_Header_SetEvolution").Clear()
                        Catch ex As Exception
                        End Try
                        da.GetDataset(ds, sql, "EVP_Header_SetEvolution", False)
                        If ds.Tables("EVP_Header_SetEvolution").Rows.Count <> 0 Then


                            'check evp_detailEvolution
                            sql = "select * from EVP_DetailEvolution where " _
                            & "hes_id = " & ds.Tables("EVP_Header_SetEvolution").Rows(0)("hes_id") _
                            & ""
                            Try
                                ds.Tables("EVP_DetailEvolution").Clear()
                            Catch ex As Exception

                            End Try
                            da.GetDataset(ds, sql, "EVP_DetailEvolution", False)
                            ' If evaluation details already exist under the link, the user is
                            ' warned that updating may make employees' scores wrong. No ends the
                            ' import; every other path calls getEVP_Header_SetEvolution with the
                            ' same pair.
                            If ds.Tables("EVP_DetailEvolution").Rows.Count <> 0 Then
                                If MessageBox.Show("หัวข้อ " & drExcel(1) & " มีการการประเมินผลไปแล้ว หากต้องการอัพเดตให้เลือก YES จะมีผลให้ค่าที่พนักงานประเมินผิดได้!!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                                getEVP_Header_SetEvolution(Eset_ID, Heaev)
                            Else
                                getEVP_Header_SetEvolution(Eset_ID, Heaev)
                            End If

                        Else
                            getEVP_Header_SetEvolution(Eset_ID, Heaev)
                        End If

                    Else
                        MsgBox("ไม่มีหัวข้อนี้ " & drExcel(0) & " กรุณาตรวจสอบ!!!")
                        Exit Sub

                    End If

                Else
                    MsgBox("ไม่มีแบบฟอร์มนี้ " & drExcel(0) & " กรุณาตรวจสอบ!!!")
                    Exit Sub
                End If

                Try
                    ds.Tables("Amount").Clear()
                Catch ex As Exception


                End Try
                ' As in the other import, daAmount runs whatever sql holds at this point, after
                ' the lookup chain and the helper call.
                daAmount.GetDataset(ds, sql, "Amount", False)
                ' The existing first row is overwritten, or a new row is added. Both get the
                ' resolved ids plus spreadsheet columns 2 to 7, and are then committed and written
                ' back through daAmount.
                If ds.Tables("Amount").Rows.Count <> 0 Then
                    dr = ds.Tables("Amount").Rows(0)
                    dr("set_id") = Eset_ID
                    dr("hev_id") = Heaev
                    dr("hes_no") = drExcel(2)
                    dr("hes_weigth") = drExcel(3)
                    dr("hes_point") = drExcel(4)
                    dr("hev_target") = drExcel(5)
                    dr("hev_Detrail") = drExcel(6)
                    dr("hev_reason") = drExcel(7)

                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")

                Else
                    dr = ds.Tables("Amount").NewRow
                    dr("set_id") = Eset_ID
                    dr("hev_id") = Heaev
                    dr("hes_no") = drExcel(2)
                    dr("hes_weigth") = drExcel(3)
                    dr("hes_point") = drExcel(4)
                    dr("hev_target") = drExcel(5)
                    dr("hev_Detrail") = drExcel(6)
                    dr("hev_reason") = drExcel(7)


                    ds.Tables("Amount").Rows.Add(dr)
                    Me.BindingContext(ds, "Amount").EndCurrentEdit()
                    daAmount.Update(ds, "Amount")
                End If
            Next
            MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim ID As Double
        Dim IDB As Double
        Dim ID_set As Double

        ' Month, year and number must all be filled in, and each empty field takes focus in turn.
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
        'select personID
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox2.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sql, "Person", False)


        If ds.Tables("Person").Rows.Count <> 0 Then
            ID = ds.Tables("Person").Rows(0)("PersonID")
            sql = "select set_id  from EVM_SetEvolution where set_Code='" & TextBox4.Text.Replace("'", "''") & "' "
            Try
                ds.Tables("setid").Clear()
            Catch ex As Exception

            End Try
            da.GetDataset(ds, sql, "setid", False)


            ' A missing form code is caught by the Try: an empty setid table makes Rows(0) throw,
            ' which shows the missing-form message and focuses TextBox4.
            If ds.Tables("Person").Rows.Count <> 0 Then
                Try
                    ID_set = ds.Tables("setid").Rows(0)("set_id")
                Catch ex As Exception
                    MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                    TextBox4.Focus()
                    Exit Sub
                End Try


            Else
                TextBox4.Focus()
                MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
                Exit Sub

            End If
        Else
            TextBox2.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If

        'select personID
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & TextBox3.Text.Replace("'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person1").Clear()
        Catch ex As Exception

        End Try
        da.GetDataset(ds, sql, "Person1", False)


        If ds.Tables("Person1").Rows.Count <> 0 Then
            IDB = ds.Tables("Person1").Rows(0)("PersonID")
        Else
            TextBox3.Focus()
            MsgBox("ไม่มีรหัสไม่มีรหัสหัวหน้านี้นี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If

        ' The delete only runs once all three ids have been resolved, because every failed lookup
        ' above exits first.
        cExecute = New connExecute("")
        Try
            ' All six conditions must match. The Double ids are concatenated unquoted, so 15
            ' becomes "15", the combo Values are used for year and month, and mev_no is quoted
            ' with its quotes doubled.
            sql = " Delete from EVP_MainEvolutionBySeftFarmper Where mev_evl = " _
            & IDB _
            & "  and PersonID =  " _
            & ID _
            & " and set_id = " _
            & ID_set _
            & "" & "  and yea_id = " _
            & cmbYear.Value _
            & "" & "  and  mon_id =  " _
            & ccmMonth.Value _
            & "" & " and mev_no = '" & Txtno.Text.Replace("'", "''") & "' " _
            & " "
            cExecute.sqlStr = sql
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            ' The success message is shown whenever ExecuteNonQuery doesn't throw, including when
            ' no row matched. Any exception shows the failure message instead.
            MsgBox("บันทึกสำเร็จ")
        Catch ex As Exception
            MsgBox("บันทึกไม่สำเร็จ กรุณาตรวจสอบ")
        End Try
    End Sub
End Class
