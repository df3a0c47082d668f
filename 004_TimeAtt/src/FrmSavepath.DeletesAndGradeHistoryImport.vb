' Deletes a single evaluation record from one of two evaluation tables, and imports yearly grades
' from an Excel sheet. Both delete handlers check that month, year and number are filled in. They
' then turn the subordinate, form and head codes into IDs through queries that refill named tables
' in the shared dataset ds, and run a delete built from those IDs. The import reads the first
' sheet through OLE DB and shows it in GridEX1. For each row it resolves the person and the year
' ID, then updates or inserts the grade row. When a person code matches more than one person, a
' picker form is shown and the chosen ID comes back through F_Search into TextBox11.
Imports System.IO
Partial Public Class FrmSavepath
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox10, TextBox8 and TextBox9 supply the subordinate, form and head codes for Button16,
    ''' while TextBox7, TextBox5 and TextBox6 supply them for Button15.
    ''' </summary>
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Deletes the matching row from EVP_MainEvolutionBySeftFarmMA, after resolving every code to
    ''' an ID and stopping at the first one that fails.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        ' Month, year and number are each required, and an empty one gets focus and ends the
        ' handler before any query runs.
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

        ' New Double starts these at 0, and each is overwritten only after its lookup finds a row.
        Dim PersonCode As New Double
        Dim HeadCode As New Double
        Dim setid As Double

        ' Only persons with ResignStatus = 1 and chkDeletePerson = 1 are found here. Replace
        ' doubles each quote, so a code like A'1 is sent as A''1 and stays inside the SQL literal.
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(TextBox10.Text, "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ' The table is cleared before the refill so old rows are not read as new results, and
            ' the empty Catch absorbs the error raised when the table does not exist yet.
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            PersonCode = ds.Tables("Person").Rows(0)("PersonID")
            sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(TextBox8.Text, "'", "''") & "' "
            Try
                ds.Tables("setid").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "setid", False)
            If ds.Tables("Person").Rows.Count <> 0 Then
                Try
                    ' If the form code matched nothing, Rows(0) throws, and this Catch is what
                    ' reports the missing form and stops.
                    setid = ds.Tables("setid").Rows(0)("set_id")
                Catch ex As Exception
                    MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                    TextBox8.Focus()
                    Return
                End Try
            Else
                TextBox8.Focus()
                MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
                Exit Sub
            End If

        Else
            TextBox10.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        ' The head lookup uses its own table, Person1, so the subordinate's result in Person is
        ' not overwritten.
        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(TextBox9.Text, "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person1").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person1", False)
        If ds.Tables("Person1").Rows.Count <> 0 Then
            HeadCode = ds.Tables("Person1").Rows(0)("PersonID")
        Else
            TextBox9.Focus()
            MsgBox("ไม่มีรหัสหัวหน้านี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        ' A fresh executor is made on every click, and it needs sqlStr set and cmdConnection
        ' called before ExecuteNonQuery.
        cExecute = New connExecute("")
        Try
            ' Example: head 15, person 42, set 3, year value 7, month value 2 and number A1 give
            ' "mev_evl = 15 and PersonID = 42 and set_id = 3 and yea_id = 7 and mon_id = 2 and
            ' mev_no = 'A1'".
            sql = " Delete from EVP_MainEvolutionBySeftFarmMA Where mev_evl = " & HeadCode & "  and PersonID =  " & PersonCode & " and set_id = " & setid & "  and yea_id = " & cmbYear.Value & "  and  mon_id =  " & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'  "
            cExecute.sqlStr = sql
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            ' This message shows whenever the statement runs without an exception, including when
            ' no row matched.
            MsgBox("บันทึกสำเร็จ")
        Catch ex As Exception
            MsgBox("บันทึกไม่สำเร็จ กรุณาตรวจสอบ")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Button16, but using TextBox7, TextBox5 and TextBox6 and deleting from
    ''' EVP_MainEvolutionBySeftFarmpo.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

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

        Dim PersonCode As New Double
        Dim HeadCode As New Double
        Dim setid As Double

        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(TextBox7.Text, "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person", False)
        If ds.Tables("Person").Rows.Count <> 0 Then
            PersonCode = ds.Tables("Person").Rows(0)("PersonID")
            sql = "select set_id  from EVM_SetEvolution where set_Code='" & Replace(TextBox5.Text, "'", "''") & "' "
            Try
                ds.Tables("setid").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "setid", False)
            If ds.Tables("Person").Rows.Count <> 0 Then
                Try
                    setid = ds.Tables("setid").Rows(0)("set_id")
                Catch ex As Exception
                    MsgBox("รหัสแบบฟอร์มนี้ไม่มีกรุณาตรวจสอบ")
                    TextBox5.Focus()
                    Return
                End Try
            Else
                TextBox7.Focus()
                MsgBox("ไม่มีรหัสแบบฟอร์ม กรุณาตรวจสอบ!!!")
                Exit Sub
            End If

        Else
            TextBox7.Focus()
            MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(TextBox6.Text, "'", "''") & "'  and ResignStatus  = 1 and chkDeletePerson=1"
        Try
            ds.Tables("Person1").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "Person1", False)
        If ds.Tables("Person1").Rows.Count <> 0 Then
            HeadCode = ds.Tables("Person1").Rows(0)("PersonID")
        Else
            TextBox6.Focus()
            MsgBox("ไม่มีรหัสหัวหน้านี้ กรุณาตรวจสอบ!!!")
            Exit Sub
        End If


        cExecute = New connExecute("")
        Try
            sql = " Delete from EVP_MainEvolutionBySeftFarmpo Where mev_evl = " & HeadCode & "  and PersonID =  " & PersonCode & " and set_id = " & setid & "  and yea_id = " & cmbYear.Value & "  and  mon_id =  " & ccmMonth.Value & " and mev_no = '" & Replace(Txtno.Text, "'", "''") & "'  "
            cExecute.sqlStr = sql
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            MsgBox("บันทึกสำเร็จ")
        Catch ex As Exception
            MsgBox("บันทึกไม่สำเร็จ กรุณาตรวจสอบ")
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Val keeps only the leading number, so "0123abc" becomes "123" and a non-numeric ID becomes
    ''' "0". The import reads TextBox11 after the picker dialog closes.
    ''' </summary>
    Public Sub F_Search(ByVal ID As String)
        TextBox11.Text = Val(ID)
    End Sub

    ''' <summary>
    ''' Imports person, year and grade rows from a chosen Excel file into EVP_PRIDETIX3Y, and shows
    ''' the raw sheet in GridEX1.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        GroupBox7.Visible = True
        GroupBox7.Top = 0
        ' The old grid columns and dropdown structure are cleared so that RetrieveStructure can
        ' rebuild the columns from the new sheet.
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
        ' Cancelling the file dialog ends the handler before any data is read or saved.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim Reader As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
        Dim sr As StreamReader = New StreamReader(Reader, System.Text.Encoding.Default)
        sr.Close()

        Dim cn As System.Data.OleDb.OleDbConnection
        Dim Dtb As Object
        Dim ds_ As System.Data.DataTable


        Dim drImport As DataRow

        Dim datatableimport As DataTable
        datatableimport = New DataTable

        ' Answering No ends the import after the file is picked but before it is opened as a
        ' workbook.
        If MessageBox.Show("คุณต้องการนำข้อมูลเข้าระบบใช่หรือไม่ !!!", "ยืนยัน", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.Name = OpenFileDialog1.FileName
        ' Keeps the last four characters of the chosen path, so C:\data\grades.xlsx gives "xlsx".
        Me.Name = Me.Name.Substring(Me.Name.Length - 4, 4)
        Dim strConn As String = ""

        Dim l_list As New List(Of ListError)
        result = New DataSet

        ' HDR=YES treats the first sheet row as column names, so data starts on the second sheet
        ' row.
        strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR=YES'"
        strConn = String.Format(strConn, OpenFileDialog1.FileName)
        cn = New System.Data.OleDb.OleDbConnection(strConn)
        Dim SheetName = ""
        Try
            cn.Open()
            ' Takes the name of the first entry in the provider's table list, for example Sheet1$,
            ' and the connection is closed again straight away.
            SheetName = cn.GetSchema("Tables").Rows(0)("TABLE_NAME")
            cn.Close()
        Catch ex As Exception
            cn.Close()
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' Fill opens and closes the connection itself, so it is left closed here.
        Dtb = New System.Data.OleDb.OleDbDataAdapter("select * from [" & SheetName & "]", cn)


        ds_ = New System.Data.DataTable
        Try
            Dtb.Fill(ds_)
            result.Tables.Add(ds_)
        Catch ex As Exception
            MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try


        GridEX1.DataSource = result.Tables(0)
        GridEX1.RetrieveStructure()

        Dim cout As Integer = 0
        Dim cout_ As Long = 0
        ' Column 0 holds the person code, column 1 the year name and column 2 the grade. Each row
        ' is saved before the next one is read, so a later Exit Sub keeps the rows already
        ' written.
        For Each drImport In result.Tables(0).Rows



            ' Only year values from 2557 to 2560 pass. A row with 2561 or 2556 stops the whole
            ' import at that row.
            If Val(drImport.Item(1)) > 2560 Then
                MsgBox("ระบบไม่อนุญาติให้โอนมากกว่า ปี2560!!!")
                Exit Sub
            End If

            If Val(drImport.Item(1)) < 2557 Then
                MsgBox("ระบบไม่อนุญาติให้โอนน้อยกว่า ปี2558!!!")
                Exit Sub
            End If



            ' Unlike the delete handlers, this lookup does not filter on ResignStatus or
            ' chkDeletePerson, so more than one person can match.
            sql = "select PersonID,PersonCode from PNT_Person where PersonCode='" & Replace(Convert.ToString(drImport.Item(0)), "'", "''") & "'  "
            Try
                ds.Tables("Person").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "Person", False)
            If ds.Tables("Person").Rows.Count <> 0 Then
                If ds.Tables("Person").Rows.Count > 1 Then
                    MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง", MsgBoxStyle.Question, "แจ้งเตือน")

                    Dim fpersonNT = New FrmpersonMO()
                    fpersonNT.StartPosition = FormStartPosition.CenterScreen
                    fpersonNT.Text = "เลือกผู้ถูกประเมิน"
                    fpersonNT.frm_Find = Me
                    fpersonNT.TextBox1.Text = drImport.Item(0)
                    ' TextBox11 is emptied before the dialog opens, so if it is still empty
                    ' afterwards no person was chosen and the import stops.
                    TextBox11.Text = ""
                    fpersonNT.ShowDialog()
                    If TextBox11.Text = "" Then
                        MsgBox("รหัสพนักงานซ้ำ!!! กรุณาเลือกพนักงานที่ถูกต้อง")
                        Exit Sub
                    End If

                    TextBox12.Text = Val(drImport.Item(0))

                    cout_ = CLng(Val(TextBox11.Text))


                Else
                    ' With exactly one match, its PersonID is used directly.
                    cout_ = (ds.Tables("Person").Rows(0)("PersonID"))

                End If
            Else
                MsgBox("ไม่มีรหัสลูกน้องนี้ กรุณาตรวจสอบ!!!")
                Exit Sub
            End If
            Dim year As Integer
            ' The year text from the sheet is matched against yea_nameT to get the yea_id stored
            ' with the grade.
            sql = "select * from EVM_Year  where yea_nameT  = '" & Replace(Convert.ToString(drImport.Item(1)), "'", "''") & "'    "
            Try
                ds.Tables("EVM_Year").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "EVM_Year", False)
            If ds.Tables("EVM_Year").Rows.Count <> 0 Then
                year = ds.Tables("EVM_Year").Rows(0)("yea_id")
            Else
                MsgBox("ไม่มีข้อมูลปีนี้ กรุณาตรวจสอบ!!!")
                Exit Sub
            End If

            ' One query per person and year makes this an upsert: if a row exists, the first match
            ' is overwritten, and otherwise a new row is added. Importing the same person and year
            ' again therefore changes the grade instead of adding a second row.
            sql = "select * from EVP_PRIDETIX3Y  where Personid='" & cout_ & "'  and yea_id = " & year & "    "
            Try
                ds.Tables("EVP_PRIDETIX3Y").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds, sql, "EVP_PRIDETIX3Y", False)
            If ds.Tables("EVP_PRIDETIX3Y").Rows.Count <> 0 Then
                Dim jcode As Long
                jcode = ds.Tables("EVP_PRIDETIX3Y").Rows(0)("PRIDETIX3Y_id")
                dr = ds.Tables("EVP_PRIDETIX3Y").Rows(0)

                dr("Personid") = cout_
                dr("yea_id") = year
                dr("grade_name") = drImport.Item(2)
                ' EndCurrentEdit commits pending edits to the row before da.Update is given the
                ' table.
                BindingContext(ds, "EVP_PRIDETIX3Y").EndCurrentEdit()
                da.Update(ds, "EVP_PRIDETIX3Y")
            Else
                dr = ds.Tables("EVP_PRIDETIX3Y").NewRow()
                dr("Personid") = cout_
                dr("yea_id") = year
                dr("grade_name") = drImport.Item(2)
                ds.Tables("EVP_PRIDETIX3Y").Rows.Add(dr)
                BindingContext(ds, "EVP_PRIDETIX3Y").EndCurrentEdit()
                da.Update(ds, "EVP_PRIDETIX3Y")
            End If
        Next
        ' Reached only after every sheet row has been saved.
        MessageBox.Show("บันทึกเรียบร้อย", "ผลการทำงาน")

    End Sub

End Class
